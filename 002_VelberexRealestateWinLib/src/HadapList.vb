' Loads MST_TBL_Hadap rows into a read-only list of HadapInfo and offers lookups over them.
' GetHadapList passes a Criteria to DataPortal, and DataPortal_Fetch reads each row into a
' HadapInfo while the list is briefly writable. The lookup members then scan the loaded items in
' memory without querying the database again.
Imports Csla
Imports Csla.Data
''' <summary>
''' A read-only list of every direction, or of those its criteria name, filled in one fetch.
''' </summary>
<Serializable()> _
Public Class HadapList
    Inherits ReadOnlyListBase(Of HadapList, HadapInfo)

#Region "Business Methods "
    ''' <summary>
    ''' Indexes by position. A Long argument picks this overload, so list(2L) is the third item,
    ''' while list(2) with an Integer goes to the Id search below and returns the item whose Id is
    ''' 2, or Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Int64) As HadapInfo
        Get
            Return Items(System.Convert.ToInt32(Index))
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Id As Integer) As HadapInfo
        Get
            For Each dChildInfo As HadapInfo In Me
                If dChildInfo.Id.Equals(Id) Then
                    Return dChildInfo
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The same linear Id search as the Integer indexer, as a named method. It returns the first
    ''' match or Nothing.
    ''' </summary>
    Public Function GetItem(ByVal Id As Integer) As HadapInfo
        For Each dChildInfo As HadapInfo In Me
            If dChildInfo.Id.Equals(Id) Then
                Return dChildInfo
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Lowers both sides with LCase before comparing, so "Abc" and "ABC" count as equal.
    ''' </summary>
    Public Function Contains(ByVal Hadap As String) As Boolean
        For Each var As HadapInfo In Me
            If LCase(var.Hadap).Equals(LCase(Hadap)) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Scans every loaded item and stops at the first one whose Id matches.
    ''' </summary>
    Public Function Contains(ByVal Id As Integer) As Boolean
        For Each var As HadapInfo In Me
            If var.Id.Equals(Id) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Relies on HadapInfo's own Equals for each comparison.
    ''' </summary>
    Public Function Contains(ByVal Item As HadapInfo) As Boolean
        For Each var As HadapInfo In Me
            If var.Equals(Item) Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region

#Region "Factory Methods "
    ''' <summary>
    ''' Builds a list with no rows and makes no database call, bypassing the data portal.
    ''' </summary>
    Public Shared Function EmptyList() As HadapList
        Return New HadapList()
    End Function

    Public Shared Function GetHadapList() As HadapList
        Return DataPortal.Fetch(Of HadapList)(New Criteria())
    End Function

    ''' <summary>
    ''' Loads only rows whose Hadap equals the given text in SQL, so the database decides whether
    ''' case matters, unlike Contains(String).
    ''' </summary>
    Public Shared Function GetHadapList(ByVal CriteriaInfo As CriteriaInfo) As HadapList
        Return DataPortal.Fetch(Of HadapList)(New Criteria(CriteriaInfo))
    End Function
#End Region

#Region "Constructor "
    Private Sub New()
    End Sub
#End Region

#Region "Data Access Portal "
    ''' <summary>
    ''' Unlike Hadap.Criteria, this carries only an optional CriteriaInfo. Nothing means every row
    ''' is fetched.
    ''' </summary>
    <Serializable()> _
    Private Class Criteria
        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' A separate type from Hadap.CriteriaInfo, so each class's factory accepts only its own
    ''' criteria.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mHadap As String = String.Empty

        Public Property Hadap() As String
            Get
                Return mHadap
            End Get
            Set(ByVal value As String)
                mHadap = value
            End Set
        End Property


        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()
        End Sub
    End Class

    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' Turning off ListChanged during the fill avoids one notification per added row. It is
        ' turned back on after both branches.
        RaiseListChangedEvents = False
        ' Fetches all rows, or with criteria those whose Hadap equals it, sorted by Hadap ascending.
        ' An empty table gives an empty list.
        Dim sql As String = "SELECT * FROM MST_TBL_Hadap ORDER BY Hadap ASC"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Hadap WHERE Hadap=@Hadap ORDER BY Hadap ASC"
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Hadap", Criteria.CriteriaInfo.Hadap)
                        End If
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            ' The list is read-only to callers, so it is unlocked only for the Add
                            ' loop and locked again once the reader runs out of rows.
                            IsReadOnly = False
                            While dr.Read
                                Dim info As New HadapInfo(dr)
                                Me.Add(info)
                            End While
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else
            Using cn As New System.Data.OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As System.Data.OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Hadap", Criteria.CriteriaInfo.Hadap)
                        End If
                        Using dr As SafeDataReader = New SafeDataReader(.ExecuteReader)
                            IsReadOnly = False
                            While dr.Read
                                Dim info As New HadapInfo(dr)
                                Me.Add(info)
                            End While
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If

        RaiseListChangedEvents = True
    End Sub
#End Region

End Class
