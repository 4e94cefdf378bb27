' Loads MST_TBL_Denah rows through the CSLA data portal into DenahInfo children, then offers
' lookup by position or by Id. A factory call wraps an optional CriteriaInfo in the private
' Criteria. DataPortal_Fetch picks the filtered or unfiltered query by whether that CriteriaInfo
' is Nothing, and unlocks the list only while rows are added. Every lookup is a linear scan over
' the loaded children.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Csla
Imports Csla.Data

''' <summary>
''' Read-only list of floor plans, sorted by name, for one property (all of them without criteria).
''' </summary>
<Serializable()> Public Class DenahList
    Inherits ReadOnlyListBase(Of DenahList, DenahInfo)

#Region " Business Methods "

    ' Begin Overloaded Items()

    Default Public ReadOnly Property Item(ByVal Index As Long) As DenahInfo
        Get
            ' Index lookup takes a Long so it does not clash with the Id lookup below. An Integer
            ' argument such as list(2) picks the Id overload, so positional access needs list(2L).
            Return Me.Items(Convert.ToInt32(Index))
        End Get
    End Property

    ''' <summary>
    ''' Returns the first child whose Id matches, or Nothing; list(5) finds the plan with Id 5, not
    ''' the sixth entry.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Id As Integer) As DenahInfo
        Get
            For Each child As DenahInfo In Me
                If child.Id.Equals(Id) Then
                    Return child
                End If
            Next
            Return Nothing
        End Get
    End Property

    ' End Overloaded Items()

    ' Begin Overloaded GetItem()

    Public Function GetItem(ByVal Id As Integer) As DenahInfo
        ' Same scan as the Id indexer, offered as a named method; it returns Nothing when no child
        ' has that Id.
        For Each child As DenahInfo In Me
            If child.Id.Equals(Id) Then
                Return child
            End If
        Next
        Return Nothing
    End Function

    ' End Overloaded GetItem()

    ' Begin Overloaded Contains()

    Public Function Contains(ByVal Id As Integer) As Boolean
        For Each child As DenahInfo In Me
            If child.Id.Equals(Id) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function Contains(ByVal Item As DenahInfo) As Boolean
        For Each child As DenahInfo In Me
            ' Matches through DenahInfo.Equals rather than the Id field; Contains(Id) is the
            ' direct test by key.
            If child.Equals(Item) Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

#Region " Data Access & Factory Methods "

    ''' <summary>
    ''' Builds a list without the data portal or any query, so it holds no children.
    ''' </summary>
    Public Shared Function EmptyList() As DenahList
        ' Begin EmptyList
        Return New DenahList()
    End Function

#Region "Factory Methods"

    ' Begin Sub New
    Public Shared Function GetDenahList() As DenahList
        ' No CriteriaInfo is passed, so the fetch returns every floor plan.
        Return DataPortal.Fetch(Of DenahList)(New Criteria())
    End Function

    Public Shared Function GetDenahList(ByVal CriteriaInfo As DenahList.CriteriaInfo) As DenahList
        ' The fetch reads only the CriteriaInfo's IdProperti; Nama and Path are carried but not
        ' used.
        Return DataPortal.Fetch(Of DenahList)(New Criteria(CriteriaInfo))
    End Function

    ' Begin Default Ctor
    Private Sub New()
        ' require use of factory methods
    End Sub

    ' End Sub New
#End Region

#Region "Data Access"

    <Serializable()> _
    Private Class Criteria

        ''' <summary>
        ''' Nothing when built by the parameterless constructor, and that is what selects the
        ''' unfiltered query.
        ''' </summary>
        Public CriteriaInfo As DenahList.CriteriaInfo

        Public Sub New(ByVal CriteriaInfo As DenahList.CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
            ' just here to restrict usage of default ctor
        End Sub
    End Class

    ' Begin DO_Fetch

#Region "Fetch"

    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' Turning off list-changed events avoids one notification per added row; they are turned
        ' back on at the end.
        Me.RaiseListChangedEvents = False
        ' Both queries sort by Nama, so the children are added in name order and keep it.
        Dim sql As String = "SELECT * FROM MST_TBL_Denah Where IdProperti=@idProperti ORDER BY Nama ASC"
        If Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Denah ORDER BY Nama ASC"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql
                        If Not (Criteria.CriteriaInfo Is Nothing) Then
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        End If
                        Using SDR As New SafeDataReader(.ExecuteReader)
                            ' The base list rejects Add while IsReadOnly is True, so the flag is
                            ' lifted for the load loop and restored right after it.
                            Me.IsReadOnly = False
                            Dim obj As DenahInfo
                            While SDR.Read
                                ' Each DenahInfo reads the row the reader has just moved to.
                                obj = New DenahInfo(SDR)
                                Me.Add(obj)
                            End While
                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = System.Data.CommandType.Text
                        .CommandText = sql
                        If Not (Criteria.CriteriaInfo Is Nothing) Then
                            ' OleDb binds this single parameter by position, so its name need not
                            ' match the marker's spelling.
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        End If
                        Using SDR As New SafeDataReader(.ExecuteReader)
                            Me.IsReadOnly = False
                            Dim obj As DenahInfo
                            While SDR.Read
                                obj = New DenahInfo(SDR)
                                Me.Add(obj)
                            End While
                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If


        Me.RaiseListChangedEvents = True
    End Sub

#End Region

#End Region

#End Region

#Region "CriteriaInfo"

    ''' <summary>
    ''' Filter for GetDenahList; the fetch reads only IdProperti, which defaults to empty text.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mNama As Single = 0
        Private mPath As String = String.Empty
        Private mIdProperti As String = String.Empty

        Public Property Nama() As Single
            Get
                Return mNama
            End Get
            Set(ByVal Value As Single)
                mNama = Value
            End Set
        End Property

        Public Property Path() As String
            Get
                Return mPath
            End Get
            Set(ByVal Value As String)
                mPath = Value
            End Set
        End Property

        Public Property IdProperti() As String
            Get
                Return mIdProperti
            End Get
            Set(ByVal Value As String)
                mIdProperti = Value
            End Set
        End Property

        ''' <summary>
        ''' The only way to create one from outside, since the constructor is private.
        ''' </summary>
        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()
            ' require use of factory method
        End Sub

    End Class

#End Region


End Class
