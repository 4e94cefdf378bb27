''' <summary>
''' Holds a read-only, serializable list of DaerahInfo rows loaded from mst_tbl_Daerah, sorted by
''' Daerah: either every row or only those whose Daerah equals a given value. Callers get instances
''' only through the shared factories. These hand a private Criteria to the CSLA DataPortal, which
''' then runs DataPortal_Fetch. That method picks SQL Server or OleDb through Database and builds
''' one DaerahInfo per reader row. Lookups by position, Id, name or instance are linear scans of the
''' loaded items.
''' </summary>
<Serializable()> _
Public Class DaerahList
    Inherits Csla.ReadOnlyListBase(Of DaerahList, DaerahInfo)

#Region " Business Methods "
    ''' <summary>
    ''' Looks up by position, not by Id. VB picks this overload for a Long argument, so list(2L)
    ''' returns the third item, while list(2) goes to the Integer overload and searches for Id 2. An
    ''' index outside Int32 range makes Convert.ToInt32 throw OverflowException.
    ''' </summary>
    Default ReadOnly Property Item(ByVal Index As Int64) As DaerahInfo
        Get
            Return Me.Items(Convert.ToInt32(Index))
        End Get
    End Property
    Default ReadOnly Property Item(ByVal Id As Integer) As DaerahInfo
        Get
            ' Returns the first item in list order whose Id equals the argument, or Nothing when
            ' none does, so the cost grows with list length.
            For Each info As DaerahInfo In Me
                If info.Id.Equals(Id) Then
                    Return info
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Runs the same search as the Integer indexer in method form; an absent Id gives Nothing
    ''' rather than an exception.
    ''' </summary>
    Public Function GetItem(ByVal Id As Integer) As DaerahInfo
        For Each item As DaerahInfo In Me
            If item.Id.Equals(Id) Then
                Return item
            End If
        Next
        Return Nothing
    End Function

    Public Function Contains(ByVal Id As Integer) As Boolean
        For Each item As DaerahInfo In Me
            If item.Id.Equals(Id) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function Contains(ByVal Daerah As String) As Boolean
        ' For example a stored "Barat" matches "BARAT", since both sides become "barat" before the
        ' comparison.
        For Each item As DaerahInfo In Me
            ' Matching ignores case and leaves the stored Daerah as it is.
            If LCase(item.Daerah).Equals(LCase(Daerah)) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function Contains(ByVal Item As DaerahInfo) As Boolean
        For Each info As DaerahInfo In Me
            ' Equality is whatever DaerahInfo.Equals defines, so the result depends on that type
            ' rather than on Id alone.
            If info.Equals(Item) Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region 'Business Methods 
    
#Region " Factory Methods "
    ''' <summary>
    ''' Builds a list without touching the database, for callers that need an empty but valid list.
    ''' </summary>
    Public Shared Function EmptyList() As DaerahList
        Return New DaerahList
    End Function

    Public Shared Function GetDaerahList() As DaerahList
        Return Csla.DataPortal.Fetch(Of DaerahList)(New Criteria())
    End Function

    Public Shared Function GetDaerahList(ByVal CriteriaInfo As CriteriaInfo) As DaerahList
        ' Passing Nothing here behaves like the parameterless overload, because DataPortal_Fetch
        ' tests CriteriaInfo for Nothing before it adds the WHERE clause.
        Return Csla.DataPortal.Fetch(Of DaerahList)(New Criteria(CriteriaInfo))
	End Function
	
#End Region 'Factory Methods

#Region " Data Access Portal "
    ''' <summary>
    ''' Private so that lists come only from the factories; the DataPortal still constructs the
    ''' object itself.
    ''' </summary>
    Private Sub New()
        'prevent direct create
    End Sub

    ' Called when retrieving item 
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' Set no RaiseListChangedEvents during reading and populating collection.
        Me.RaiseListChangedEvents = False
        Dim qry As String = "SELECT * FROM mst_tbl_Daerah ORDER BY Daerah ASC"
        ' The filter is an equality test on Daerah as the database compares it, so a CriteriaInfo
        ' left at its default asks for rows whose Daerah is an empty string.
        If Not Criteria.CriteriaInfo Is Nothing Then qry = "SELECT * FROM mst_tbl_Daerah WHERE Daerah=@Daerah ORDER BY Daerah ASC"

        ' Each call to getMode and connRealEstate6 builds a new Database and reruns its
        ' command-line check and test connection, so this fetch opens several test connections
        ' before the real one.
        If Database.getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(Database.connRealEstate6())
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = qry
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            ' The value travels as a parameter, not spliced into the SQL text.
                            .Parameters.AddWithValue("@Daerah", Criteria.CriteriaInfo.Daerah)
                        End If
                        Using sdr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            ' ReadOnlyListBase refuses Add while IsReadOnly is True, so the flag
                            ' is lifted only for loading and set back before the reader closes.
                            IsReadOnly = False
                            While sdr.Read
                                Dim _daerah = New DaerahInfo(sdr)
                                Add(_daerah)
                            End While
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else
            ' Any mode other than SQL Server, including an unset one, reads through OleDb.
            Using cn As New OleDb.OleDbConnection(Database.connRealEstate6())
                cn.Open()
                Using cm As OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = qry
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            ' OleDb binds parameters by position, so the name is only a label; the
                            ' one added value fills the single placeholder in the WHERE clause.
                            .Parameters.AddWithValue("@Daerah", Criteria.CriteriaInfo.Daerah)
                        End If
                        Using sdr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            IsReadOnly = False
                            While sdr.Read
                                Dim _daerah = New DaerahInfo(sdr)
                                Add(_daerah)
                            End While
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If
        ' Reset RaiseListChangedEvents after finishing.
        Me.RaiseListChangedEvents = True
    End Sub
#End Region 'Data Access Portal

#Region " Criteria "
    ''' <summary>
    ''' Serializable because the DataPortal may send the criteria to another process or machine.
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

    <Serializable()> _
    Public Class CriteriaInfo
        ''' <summary>
        ''' Starts as an empty string rather than Nothing, so an untouched CriteriaInfo sends an
        ''' empty string as the parameter.
        ''' </summary>
        Private mDaerah As String = String.Empty
        Public Property Daerah() As String
            Get
                Return mDaerah
            End Get
            Set(ByVal Value As String)
                mDaerah = Value
            End Set
        End Property
        ''' <summary>
        ''' The only way for callers to get a CriteriaInfo, since the constructor is private.
        ''' </summary>
        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo
        End Function

        Private Sub New()
        End Sub
    End Class
#End Region 'Criteria 
End Class
