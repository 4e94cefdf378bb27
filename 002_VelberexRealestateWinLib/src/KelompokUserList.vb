Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Csla

<Serializable()> Public Class KelompokUserList
    Inherits Csla.ReadOnlyListBase(Of KelompokUserList, KelompokUserInfo)

#Region "Shared [Method] - Informs the business to get ReadOnlyList by the criteria"

    'The criteria as follow:
    'KelompokUser As string
    'If you need more than one criteria then define as array.
    Public Shared Function EmptyList() As KelompokUserList
        ' Gives an empty list without touching the database.
        Return New KelompokUserList()
    End Function
    Public Shared Function GetKelompokUserList() As KelompokUserList
        Return DataPortal.Fetch(Of KelompokUserList)(New Criteria())
    End Function
    Public Shared Function GetKelompokUserList(ByVal CriteriaInfo As CriteriaInfo) As KelompokUserList
        'Function will show data based on criteria as on Criteria Class.
        'If necessary, User can add more CriteriaInfo
        Return DataPortal.Fetch(Of KelompokUserList)(New Criteria(CriteriaInfo))
    End Function

#End Region

#Region "_Infrastructure"
#Region "Core Function"

    ''' <summary>
    ''' Returns the first row with a matching Id, or Nothing when none matches. Callers must check
    ''' for Nothing before use.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Id As Long) As KelompokUserInfo
        Get
            Dim objInfo As KelompokUserInfo
            For Each objInfo In Me
                If objInfo.Id.Equals(Id) Then
                    Return objInfo
                End If
            Next
            Return Nothing
        End Get
    End Property
    Public Function GetItem(ByVal Id As Long) As KelompokUserInfo
        Dim objInfo As KelompokUserInfo
        For Each objInfo In Me
            If objInfo.Id.Equals(Id) Then
                Return objInfo
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Linear scan over the loaded rows. A method that ends without a Return gives False in VB, so
    ''' an Id that is not in the list yields False.
    ''' </summary>
    Public Function Contains(ByVal Id As Long) As Boolean
        Dim objInfo As KelompokUserInfo
        For Each objInfo In Me
            If objInfo.Id.Equals(Id) Then
                Return True
            End If
        Next
    End Function
    ''' <summary>
    ''' Matching relies on KelompokUserInfo.Equals, so the result depends on how that type defines
    ''' equality.
    ''' </summary>
    Public Function Contains(ByVal Item As KelompokUserInfo) As Boolean
        Dim objInfo As KelompokUserInfo
        For Each objInfo In Me
            If objInfo.Equals(Item) Then
                Return True
            End If
        Next
    End Function

#End Region
#End Region

    ''' <summary>
    ''' Private so that lists are only created through the shared factories or by the DataPortal.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Data Access"

#Region "Criteria"

    ''' <summary>
    ''' The DataPortal picks DataPortal_Fetch by this criteria type. Being private, it can only be
    ''' built by this class's factories.
    ''' </summary>
    <Serializable()> Private Class Criteria
        Public CriteriaInfo As CriteriaInfo
        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub
        Public Sub New()
        End Sub
    End Class
    <Serializable()> Public Class CriteriaInfo
        'Note:
        '- Private means this value to store and get from the class only!
        '- Public means this value to set and get from outside the class!
        Private mKelompokUser As String = String.Empty
        Public Property KelompokUser() As String
            Get
                Return mKelompokUser
            End Get
            Set(ByVal Value As String)
                mKelompokUser = Value
            End Set
        End Property

        'In general, no need to change:
        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function
        ''' <summary>
        ''' Private so that instances are created only through NewCriteriaInfo.
        ''' </summary>
        Private Sub New()
        End Sub
    End Class

#End Region

#Region "DataPortal and Activity"

    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' Turned off so that each Add does not raise its own ListChanged event while rows are
        ' loading. It is switched back on after both branches.
        Me.RaiseListChangedEvents = False

        ' The rows come back sorted by group name, so the list keeps the database order.
        Dim sql As String = _
            "SELECT * " & _
            "FROM MST_TBL_Kelompok_User " & _
            "ORDER BY KelompokUSer ASC"
        If Not (Criteria.CriteriaInfo Is Nothing) Then sql = "SELECT * FROM MST_TBL_Kelompok_User WHERE KelompokUser=@KelompokUser ORDER BY KelompokUSer ASC"

        'Open the query using SQLClient object.
        If Database.getMode = DatabaseMode.sqlserver Then
            Using Connection As New SqlConnection(Database.connRealEstate6())
                Connection.Open()
                Using Command As SqlCommand = Connection.CreateCommand()
                    With Command
                        'Pass the parameter to SQL.
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        ' When the parameterless factory is used, CriteriaInfo is Nothing and no
                        ' parameter is added.
                        If Not (Criteria.CriteriaInfo Is Nothing) Then
                            .Parameters.AddWithValue("@KelompokUser", Criteria.CriteriaInfo.KelompokUser)
                        End If
                        'The Command connected to the datareader.
                        Using dr As Csla.Data.SafeDataReader = New Csla.Data.SafeDataReader(.ExecuteReader())
                            'Add an item for each rows in the datareader.
                            Me.IsReadOnly = False
                            While dr.Read()
                                Dim data As KelompokUserInfo = New KelompokUserInfo(dr)
                                Me.Add(data)
                            End While
                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else
            'Open the query using OLEDBClient object.
            Using Connection As New OleDbConnection(Database.connRealEstate6())
                Connection.Open()
                Using Command As OleDbCommand = Connection.CreateCommand()
                    With Command
                        'Pass the parameter to SQL.
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not (Criteria.CriteriaInfo Is Nothing) Then
                            .Parameters.AddWithValue("@KelompokUser", Criteria.CriteriaInfo.KelompokUser)
                        End If
                        'The Command connected to the datareader.
                        Using dr As Csla.Data.SafeDataReader = New Csla.Data.SafeDataReader(.ExecuteReader())
                            'Add an item for each rows in the datareader.
                            Me.IsReadOnly = False
                            While dr.Read()
                                Dim data As KelompokUserInfo = New KelompokUserInfo(dr)
                                Me.Add(data)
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

End Class
