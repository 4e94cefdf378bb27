' Read-only, bindable list of TipeInfo items loaded from MST_TBL_Tipe in Tipe order, holding
' either every row or only the rows whose Tipe equals a given name. GetTipeList passes a Criteria
' to the data portal, and DataPortal_Fetch builds one TipeInfo per reader row. Lookups by Id, name
' or item then scan the loaded items in memory.
#Region " Imports "
Imports Csla
Imports Csla.Data
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
#End Region


<Serializable()> _
Public Class TipeList
    Inherits ReadOnlyListBase(Of TipeList, TipeInfo)

#Region " Business Methods "

    ''' <summary>
    ''' Index overload: an Integer argument selects this one, so list(2) returns the third item.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal Index As Integer) As TipeInfo
        Get
            Return Items(Index)
        End Get
    End Property

   ''' <summary>
   ''' A Long argument selects this overload instead, so list(2L) scans for the item whose Id is 2
   ''' and returns Nothing when none matches.
   ''' </summary>
   Public Default ReadOnly Property Item(ByVal Id As Long) As TipeInfo
      Get
         For Each child As TipeInfo In Me
            If child.Id.Equals(Id) Then
               Return child
            End If
         Next
         Return Nothing
      End Get
   End Property

   ''' <summary>
   ''' Same linear scan as the Long indexer, for callers that prefer a method to an indexer.
   ''' </summary>
   Public Function GetItem(ByVal Id As Long) As TipeInfo
      For Each child As TipeInfo In Me
         If child.Id.Equals(Id) Then
            Return child
         End If
      Next
      Return Nothing
   End Function

   Public Function Contains(ByVal Id As Long) As Boolean
      For Each child As TipeInfo In Me
         If child.Id.Equals(Id) Then
            Return True
         End If
      Next
      Return False
   End Function

   ''' <summary>
   ''' The match ignores case and leaves the stored names as they are.
   ''' </summary>
   Public Function Contains(ByVal Tipe As String) As Boolean
        For Each child As TipeInfo In Me
            If LCase(child.Tipe).Equals(LCase(Tipe)) Then
                Return True
            End If
      Next
      Return False
   End Function

   ''' <summary>
   ''' The match goes through TipeInfo.Equals rather than the direct Id comparison used by the Long
   ''' overload.
   ''' </summary>
   Public Function Contains(ByVal Item As TipeInfo) As Boolean
      For Each child As TipeInfo In Me
         If child.Equals(Item) Then
            Return True
         End If
      Next
      Return False
   End Function

#End Region

#Region " Factory Methods "

   ''' <summary>
   ''' Builds a list with no items and no database access.
   ''' </summary>
   Public Shared Function EmptyList() As TipeList
      Return New TipeList()
   End Function

   Public Shared Function GetTipeList() As TipeList
      Return DataPortal.Fetch(Of TipeList)(New Criteria())
   End Function

   Public Shared Function GetTipeList(ByVal CriteriaInfo As TipeList.CriteriaInfo) As TipeList
      Return DataPortal.Fetch(Of TipeList)(New Criteria(CriteriaInfo))
   End Function

   Private Sub New()
      '-- prevents direct creation
   End Sub

#End Region

#Region " Data Access "

    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' Per-item list-changed events are suppressed while rows are added and switched back on
        ' once loading finishes.
        RaiseListChangedEvents = False
        Dim sql As String = "SELECT * FROM MST_TBL_Tipe ORDER BY Tipe ASC"
        ' A CriteriaInfo narrows the query to one exact name, still ordered by Tipe, and only in
        ' that case is @Tipe added below.
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Tipe WHERE Tipe=@Tipe ORDER BY Tipe ASC"
        If Database.getMode = DatabaseMode.sqlserver Then
            Using connection As _
              New SqlConnection(Database.connRealEstate6)
                connection.Open()
                Using command As SqlCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Tipe", Criteria.CriteriaInfo.Tipe)
                        End If
                        Using dr As New SafeDataReader(command.ExecuteReader)
                            ' The list is read-only to callers, so it is opened just long enough
                            ' for Add to accept the loaded items.
                            IsReadOnly = False
                            Do While dr.Read
                                Dim info As New TipeInfo(dr)
                                Me.Add(info)
                            Loop
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else

            Using connection As _
              New OleDbConnection(Database.connRealEstate6)
                connection.Open()
                Using command As OleDbCommand = connection.CreateCommand
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Tipe", Criteria.CriteriaInfo.Tipe)
                        End If
                        Using dr As New SafeDataReader(command.ExecuteReader)
                            IsReadOnly = False
                            Do While dr.Read
                                Dim info As New TipeInfo(dr)
                                Me.Add(info)
                            Loop
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If
   
        RaiseListChangedEvents = True
    End Sub

#End Region

#Region " Nested Classes "

    ''' <summary>
    ''' Carries an optional CriteriaInfo; the parameterless constructor leaves it Nothing, which
    ''' selects the unfiltered query.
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
    ''' Holder for the name filter, obtained through NewCriteriaInfo because the constructor is
    ''' private.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mTipe As String = String.Empty

        Public Property Tipe() As String
            Get
                Return mTipe
            End Get
            Set(ByVal value As String)
                mTipe = value
            End Set
        End Property

        ' define the business criteria needed to GET the object

        Public Shared Function NewCriteriaInfo() As CriteriaInfo

            Return New CriteriaInfo()
        End Function

        Private Sub New()

        End Sub

    End Class
#End Region
End Class
