' GetKelompokList passes a Criteria to DataPortal.Fetch, and the list's DataPortal_Fetch builds
' one KelompokInfo per reader row. Each item is added while the list is briefly writable. Once
' loaded, lookups are linear scans over the items, by position, by Id or by case-insensitive name.
' EmptyList builds a list without any database call.
Imports System
Imports Csla
Imports Csla.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb


''' <summary>
''' Read-only list of all contact groups, or of those its criteria name, sorted by name.
''' </summary>
<Serializable()> _
Public Class KelompokList
    Inherits ReadOnlyListBase(Of KelompokList, KelompokInfo)

    '#Region "Business Methods"

    Default Public Overloads ReadOnly Property Item(ByVal Index As Long) As KelompokInfo
        Get
            ' Index is a position, converted to Int32 for the underlying collection.
            Item = Me.Items(Convert.ToInt32(Index))
        End Get

    End Property

    ''' <summary>
    ''' Searches by Id, not by position, and returns Nothing when the Id is absent. VB picks this
    ''' overload for an Integer argument, so list(0) looks for Id 0 while list(0L) returns the first
    ''' item.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal Id As Integer) As KelompokInfo
        Get
            For Each val As KelompokInfo In Me
                If (val.Id.Equals(Id)) Then
                    Return val
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Runs the same search as the Id indexer, for callers that prefer a method call.
    ''' </summary>
    Public Function GetItem(ByVal Id As Integer) As KelompokInfo
        For Each val As KelompokInfo In Me
            If (val.Id.Equals(Id)) Then
                Return val
            End If
        Next
        Return Nothing
    End Function

    Public Overloads Function Contains(ByVal Kelompok As String) As Boolean
        For Each val As KelompokInfo In Me
            ' LCase on both sides makes the match case-insensitive, so "ABC" matches a stored
            ' "abc".
            If (LCase(val.Kelompok).Equals(LCase(Kelompok))) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Overloads Function Contains(ByVal Id As Integer) As Boolean
        For Each val As KelompokInfo In Me
            If (val.Id.Equals(Id)) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Overloads Function Contains(ByVal Item As KelompokInfo) As Boolean
        For Each val As KelompokInfo In Me
            ' Uses each item's Equals, so what counts as a match follows KelompokInfo's base class
            ' rather than a field comparison here.
            If (val.Equals(Item)) Then
                Return True
            End If
        Next
        Return False
    End Function
    '#End Region

    Public Shared Function EmptyList() As KelompokList
        ' Returns a list with no items and no database access, for callers that need a list object
        ' rather than Nothing.
        Return New KelompokList
    End Function

    Public Shared Function GetKelompokList() As KelompokList
        ' A Criteria with no CriteriaInfo fetches every group.
        Return DataPortal.Fetch(Of KelompokList)(New Criteria())
    End Function

    Public Shared Function GetKelompokList(ByVal CriteriaInfo As CriteriaInfo) As KelompokList
        Return DataPortal.Fetch(Of KelompokList)(New Criteria(CriteriaInfo))
    End Function


    Private Sub New()

    End Sub


    '#Region " Criteria "

    '#Region "Data Access"

    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' Suppresses change notifications while rows are added; they are switched back on after
        ' both branches, so bound controls see only the finished list.
        Me.RaiseListChangedEvents = False
        ' Returns every group ordered by name, or with a CriteriaInfo the groups of that name.
        Dim sql As String = "SELECT * FROM MST_TBL_Kelompok ORDER BY Kelompok ASC"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Kelompok WHERE Kelompok=@Kelompok ORDER BY Kelompok ASC"

        If getMode() = DatabaseMode.sqlserver Then
            Using cnn As New SqlConnection(connRealEstate6)
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Kelompok", Criteria.CriteriaInfo.Kelompok)
                        End If
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            ' The base list is read-only; it is opened only around the loop so
                            ' that Add is allowed, then locked again.
                            Me.IsReadOnly = False
                            Do While dr.Read
                                ' KelompokInfo reads the Id and Kelompok columns from the current
                                ' row.
                                Dim info As New KelompokInfo(dr)
                                Me.Add(info)
                            Loop
                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else
            Using cnn As New OleDbConnection(connRealEstate6)
                cnn.Open()
                Using cmd As OleDbCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        ' The OleDb branch binds only @Kelompok, and only when a name is given,
                        ' the same as the SQL Server branch.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Kelompok", Criteria.CriteriaInfo.Kelompok)
                        End If
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            Me.IsReadOnly = False
                            Do While dr.Read
                                Dim info As New KelompokInfo(dr)
                                Me.Add(info)
                            Loop
                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If
        Me.RaiseListChangedEvents = True

    End Sub

    <Serializable()> _
    Private Class Criteria
        ''' <summary>
        ''' Nothing means fetch all groups; a value means filter by name.
        ''' </summary>
        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
        End Sub

    End Class
    ''' <summary>
    ''' Same shape as Kelompok.CriteriaInfo but a separate type, so callers of this list need
    ''' KelompokList.CriteriaInfo.NewCriteriaInfo.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mKelompok As String = String.Empty
        Public Property Kelompok() As String
            Get
                Kelompok = mKelompok
            End Get
            Set(ByVal value As String)
                mKelompok = value
            End Set
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo
        End Function

        Private Sub New()

        End Sub

    End Class

    '#End Region

    '#End Region

End Class
