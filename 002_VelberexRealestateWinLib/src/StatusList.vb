' Loads status rows into a read-only list of StatusInfo through the CSLA data portal and offers
' lookups by position, id or status text. The public factory methods wrap an optional CriteriaInfo
' in a private Criteria and pass it to DataPortal.Fetch, which reaches DataPortal_Fetch. A null
' CriteriaInfo loads every row, and otherwise only rows whose Status equals the given text are
' loaded. Database.getMode picks a SQL Server or OLE DB connection, and both branches run the same
' query text.
Imports Csla
Imports Csla.Data
Imports System.Data.SqlClient

<Serializable()> _
Public Class StatusList
    Inherits ReadOnlyListBase(Of StatusList, StatusInfo)

#Region "Business Methods"

    ''' <summary>
    ''' Treats the argument as a zero-based position, and overload choice depends on the argument
    ''' type: Item(3L) returns the fourth element while Item(3) searches for Id 3.
    ''' </summary>
    Public Overloads ReadOnly Property Item(ByVal Index As Long) As StatusInfo
        Get
            Return MyBase.Items(System.Convert.ToInt32(Index))
        End Get
    End Property

    ''' <summary>
    ''' Linear scan by Id; returns Nothing when no element matches.
    ''' </summary>
    Public Overloads ReadOnly Property Item(ByVal Id As Integer) As StatusInfo
        Get
            For Each Status As StatusInfo In Me
                If Status.Id.Equals(Id) Then
                    Return Status
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Behaves the same as the Integer Item overload, as a method instead of a property.
    ''' </summary>
    Public Overloads Function GetItem(ByVal Id As Integer) As StatusInfo

        For Each Status As StatusInfo In Me
            If Status.Id.Equals(Id) Then
                Return Status
            End If
        Next
        Return Nothing

    End Function

    ''' <summary>
    ''' Compares both sides lowercased, so "Sold" matches a stored "SOLD"; an empty list gives
    ''' False.
    ''' </summary>
    Public Overloads Function Contains(ByVal Status As String) As Boolean

        For Each info As StatusInfo In Me
            If LCase(info.Status).Equals(LCase(Status)) Then
                Return True
            End If
        Next
        Return False

    End Function

    Public Overloads Function Contains(ByVal Id As Integer) As Boolean

        For Each info As StatusInfo In Me
            If info.Id.Equals(Id) Then
                Return True
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Uses each element's Equals, stopping at the first match.
    ''' </summary>
    Public Overloads Function Contains(ByVal Item As StatusInfo) As Boolean

        For Each info As StatusInfo In Me
            If info.Equals(Item) Then
                Return True
            End If
        Next
        Return False

    End Function

#End Region

#Region "Factory Methods"

    ''' <summary>
    ''' Builds a list without any database access.
    ''' </summary>
    Public Shared Function EmptyList() As StatusList

        Return New StatusList

    End Function

    Public Shared Function GetStatusList() As StatusList

        ' Criteria with no CriteriaInfo makes the fetch load every row.
        Return DataPortal.Fetch(Of StatusList)(New Criteria())

    End Function

    Public Shared Function GetStatusList(ByVal CriteriaInfo As CriteriaInfo) As StatusList

        ' A fresh CriteriaInfo has Status set to an empty string, so it loads only rows whose
        ' Status is empty.
        Return DataPortal.Fetch(Of StatusList)(New Criteria(CriteriaInfo))

    End Function

    Private Sub New()
        ' prevent direct creation
    End Sub

#End Region

#Region "DataPortal Methods"

    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' Suppresses change notifications while rows are added one by one; they are turned back on
        ' after the Select.
        Me.RaiseListChangedEvents = False
        Select Case Database.getMode
            Case DatabaseMode.sqlserver
                Using connection As New SqlConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As SqlCommand = connection.CreateCommand()
                        command.CommandType = CommandType.Text
                        command.CommandText = "SELECT * FROM MST_TBL_Status ORDER BY Status ASC"

                        ' The filter value is sent as a parameter, not concatenated into the SQL
                        ' text.
                        If Criteria.CriteriaInfo IsNot Nothing Then
                            command.CommandText = "SELECT * FROM MST_TBL_Status WHERE Status=@Status ORDER BY Status ASC"
                            command.Parameters.AddWithValue("@Status", Criteria.CriteriaInfo.Status)
                        End If

                        Using dr As New SafeDataReader(command.ExecuteReader)
                            ' The list is read-only outside loading, so Add would fail unless this
                            ' flag is lowered first.
                            IsReadOnly = False
                            Do While dr.Read
                                Dim Obj As New StatusInfo(dr)
                                Me.Add(Obj)
                            Loop
                            IsReadOnly = True
                        End Using
                    End Using
                End Using
            ' Every mode other than sqlserver goes through OLE DB with the same connection string.
            Case Else
                Using connection As New OleDb.OleDbConnection(Database.connRealEstate6)
                    connection.Open()
                    Using command As OleDb.OleDbCommand = connection.CreateCommand()
                        command.CommandType = CommandType.Text
                        command.CommandText = "SELECT * FROM MST_TBL_Status ORDER BY Status ASC"

                        If Criteria.CriteriaInfo IsNot Nothing Then
                            command.CommandText = "SELECT * FROM MST_TBL_Status WHERE Status=@Status ORDER BY Status ASC"
                            command.Parameters.AddWithValue("@Status", Criteria.CriteriaInfo.Status)
                        End If

                        Using dr As New SafeDataReader(command.ExecuteReader)
                            IsReadOnly = False
                            Do While dr.Read
                                Dim Obj As New StatusInfo(dr)
                                Me.Add(Obj)
                            Loop
                            IsReadOnly = True
                        End Using
                    End Using
                End Using
        End Select

        Me.RaiseListChangedEvents = True
    End Sub

#End Region
    ''' <summary>
    ''' Serializable so it can travel through the data portal to wherever the fetch runs.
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
    ''' The private constructor forces callers to create instances through NewCriteriaInfo.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mStatus As String = String.Empty
        Public Property Status() As String
            Get
                Return mStatus
            End Get
            Set(ByVal value As String)
                mStatus = value
            End Set
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()

        End Sub
    End Class
End Class
