' Holds a read-only, serializable list of users, each joined to its user-group name, and loads it
' through the CSLA data portal. Callers get an instance only from the shared factories. The
' parameterless GetUserList fetches every user ordered by Nama. The other overload passes a
' CriteriaInfo whose four values must all match exactly. DataPortal_Fetch picks SqlClient or OleDb
' through Database.getMode, wraps each row in a UserInfo and lifts IsReadOnly only while adding
' them. The lookup members then scan the loaded entries linearly by Id.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Csla
Imports Csla.Data
<Serializable()> _
Public Class UserList
    Inherits ReadOnlyListBase(Of UserList, UserInfo)

#Region " Business Methods "

	''' <summary>
	''' Scans the list in order and returns the first entry whose Id equals the argument, or Nothing
	''' when none matches. It gives the same result as GetItem.
	''' </summary>
	Public Overloads Default ReadOnly Property Item(ByVal Id as Long) As UserInfo
		Get
			For Each Info as UserInfo In Me
				If Info.Id.Equals(Id) Then
					Return Info
				End If
			Next
			
			Return Nothing
		End Get
	End Property

	''' <summary>
	''' Uses the same linear search as the default Item property, for callers that prefer a method
	''' to an indexer. An unknown Id yields Nothing rather than an exception.
	''' </summary>
	Public Function GetItem(ByVal Id As Long) As UserInfo
		For Each Info As UserInfo In Me
			If Info.Id.Equals(Id) Then
				Return Info
			End If
		Next

		Return Nothing
	End Function

	''' <summary>
	''' Returns True at the first entry with a matching Id. An empty list yields False.
	''' </summary>
	Public Function Contains(ByVal Id as Long ) As Boolean
		For Each item As UserInfo In Me
			If item.Id.Equals(Id) Then
				Return True
			End If
		Next
		Return False
	End Function

	''' <summary>
	''' Tests membership with UserInfo.Equals instead of comparing Ids, so the result follows
	''' whatever equality UserInfo defines.
	''' </summary>
	Public Function Contains(ByVal Item As UserInfo) As Boolean
		For Each enumItem As UserInfo In Me
			If enumItem.Equals(Item) Then
				Return True
			End If
		Next

		Return False
	End Function

#End Region

#Region " Factory Methods "

	''' <summary>
	''' Builds a list with no entries and no database access, for callers that need a list object
	''' before any fetch.
	''' </summary>
	Public Shared Function EmptyList() As UserList
		Return New UserList()
	End Function


	''' <summary>
	''' Passes a Criteria whose CriteriaInfo is Nothing, so DataPortal_Fetch runs the unfiltered
	''' query and returns every user.
	''' </summary>
	Public Shared Function GetUserList() As UserList
		Return DataPortal.Fetch(Of UserList)(New Criteria())
	End Function

	''' <summary>
	''' Each CriteriaInfo value becomes an equality test in the SQL. A value left at its
	''' String.Empty default therefore matches only rows whose column is empty, not all rows.
	''' </summary>
	Public Shared Function GetUserList(ByVal CriteriaInfo as CriteriaInfo) As UserList
		Return DataPortal.Fetch(Of UserList)(New Criteria(CriteriaInfo))
	End Function

	Private Sub New()
		'require use of factory method 
	End Sub

#End Region

#Region " Data Access "

    ''' <summary>
    ''' Carries the optional filter across the data portal. A Nothing CriteriaInfo means no filter.
    ''' </summary>
    <Serializable()> _
	Private Class Criteria
		Public CriteriaInfo as CriteriaInfo
		Public Sub new (ByVal CriteriaInfo as CriteriaInfo)
			Me.CriteriaInfo = CriteriaInfo
		End Sub
		Public Sub New()
		End Sub
	End Class

	''' <summary>
	''' Holds the filter values for GetUserList. Instances come only from NewCriteriaInfo because
	''' the constructor is private, and every value starts as String.Empty.
	''' </summary>
	<Serializable()> _
	Public Class CriteriaInfo
		Private mNama As String = String.Empty
		Private mPengguna As String = String.Empty
		Private mKatakunci As String = String.Empty
		Private mKelompokUser As String = String.Empty
		
		Public Property Nama as String
		Get
			Return mNama
		End Get
		Set(ByVal Value as String)
			mNama = Value
		End Set
	End Property

		Public Property Pengguna As String
		Get
			Return mPengguna
		End Get
		Set(Byval value as string)
				mPengguna = Value
		End Set
		
	End Property
		
		Public Property Katakunci() As String
		Get
			Return mKatakunci
		End Get
		Set(Byval value as string)
				mKatakunci = Value
		End Set
		
	End Property
		
		Public Property KelompokUser as String
		Get
			Return mKelompokUser
		End Get
		Set(Byval value as string)
				mKelompokUser = Value
		End Set
		
	End Property
		
	Public Shared Function NewCriteriaInfo() as UserList.CriteriaInfo
			Return new CriteriaInfo()
		End Function
		
		Private Sub New()
			
		End Sub
		
	End Class

	''' <summary>
	''' Chooses between two queries that join each user to its group through idkelompokuser and
	''' order by Nama. With criteria, the query adds exact-match tests on nama, Pengguna, katakunci
	''' and kelompokuser. List change events stay off while rows are added.
	''' </summary>
	Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
		RaiseListChangedEvents = False
		
		Dim sql As String = "SELECT a.id,a.nama, a.Pengguna,a.katakunci,b.kelompokuser FROM MST_TBL_User a, MST_TBL_Kelompok_User b  WHERE a.idkelompokuser=b.id ORDER BY Nama"
		If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT a.id,a.nama, a.Pengguna,a.katakunci,b.kelompokuser FROM MST_TBL_User a, MST_TBL_Kelompok_User b  WHERE a.idkelompokuser=b.id AND a.nama=@Nama AND a.Pengguna=@Pengguna AND a.katakunci=@Katakunci AND b.kelompokuser=@KelompokUser ORDER BY Nama"
        ' Both branches run the same SQL and read rows the same way. Only the ADO.NET provider
        ' differs.
        If Database.getMode = DatabaseMode.sqlserver Then
            Using Connection As New System.Data.SqlClient.SqlConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As SqlClient.SqlCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        ' Parameters are added only when a filter exists, which matches the four
                        ' placeholders in the filtered query. The unfiltered query has no
                        ' placeholders.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Pengguna", Criteria.CriteriaInfo.Pengguna)
                            .Parameters.AddWithValue("@Katakunci", Criteria.CriteriaInfo.Katakunci)
                            .Parameters.AddWithValue("@KelompokUser", Criteria.CriteriaInfo.KelompokUser)
                        End If
                        Using dr As New Data.SafeDataReader(.ExecuteReader)
                            ' The base list refuses Add while IsReadOnly is True. The flag is
                            ' lifted just for this loop and set back so callers receive an
                            ' unmodifiable list.
                            Me.IsReadOnly = False
                            Do While dr.Read
                                ' Each UserInfo reads its own values from the reader's current
                                ' row.
                                Dim Info As New UserInfo(dr)
                                Me.Add(Info)
                            Loop
                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else
            Using Connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                Connection.Open()
                Using cmd As OleDb.OleDbCommand = Connection.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        ' OleDb binds parameters by position, so these are added in the same order
                        ' as the placeholders appear in the filtered query.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Pengguna", Criteria.CriteriaInfo.Pengguna)
                            .Parameters.AddWithValue("@Katakunci", Criteria.CriteriaInfo.Katakunci)
                            .Parameters.AddWithValue("@KelompokUser", Criteria.CriteriaInfo.KelompokUser)
                        End If
                        Using dr As New Data.SafeDataReader(.ExecuteReader)
                            Me.IsReadOnly = False
                            Do While dr.Read
                                Dim Info As New UserInfo(dr)
                                Me.Add(Info)
                            Loop
                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If

        ' Turned back on once the list is filled, so bound controls react to the finished list
        ' rather than to each Add.
        RaiseListChangedEvents = True
    End Sub

#End Region

End Class
