' Editable business object for one contact-group row in MST_TBL_Kelompok, holding an Id and a
' name, built on CSLA's BusinessBase. Shared factory methods wrap an Id or a CriteriaInfo in a
' private Criteria and hand it to DataPortal, which calls back into the matching DataPortal_
' method. Save routes to DataPortal_Insert, DataPortal_Update or DataPortal_DeleteSelf according
' to the object's new and deleted state. Every data method uses getMode() to pick SqlClient or
' OleDb, and opens its own connection on connRealEstate6. New rows get their Id from GetKelompokID
' just before the INSERT, and ExistsCommand and UseOnProperty answer lookups without loading an
' object.
Imports System
Imports Csla
Imports Csla.Data
Imports Csla.Validation
Imports System.Data.SqlClient
Imports System.Data.OleDb


<Serializable()> _
Public Class Kelompok
    Inherits BusinessBase(Of Kelompok)

    '#Region "Business Methods"

    Private mId As Long = -1
    ''' <summary>
    ''' Starts as an empty string, not Nothing, so a new group has no name yet.
    ''' </summary>
    Private mKelompok As String = String.Empty


    ''' <summary>
    ''' Marks Id as the primary key and an identity value for tools that read DataObjectField; it
    ''' has no setter because GetKelompokID assigns the value on insert.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Long
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            ' CanReadProperty(True) throws when the caller may not read the property; it finds the
            ' property name from the call stack, which is why each accessor carries NoInlining.
            CanReadProperty(True)
            Id = mId
        End Get

    End Property

    Public Property Kelompok() As String

        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            CanReadProperty(True)
            Kelompok = mKelompok
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal Value As String)
            CanWriteProperty(True)
            ' The String.Equals test guards PropertyHasChanged, which marks the object dirty and
            ' rechecks rules, so assigning the same text leaves it clean.
            ' String.Equals(String.Empty, Nothing) is False, so setting Nothing over a blank name
            ' still counts as a change.
            If Not String.Equals(mKelompok, Value) Then
                mKelompok = Value
                PropertyHasChanged()
            End If
        End Set
    End Property

    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
            Return MyBase.IsValid
        End Get
    End Property

    Public Overrides ReadOnly Property IsDirty() As Boolean
        Get
            Return MyBase.IsDirty
        End Get
    End Property
    '#End Region

    '#Region " Validation Rules "

    Protected Overrides Function GetIdValue() As Object
        ' The Id serves as this object's identity for CSLA; before Insert runs it is the value
        ' from the factory (0 by default), or -1 for an object made with New.
        Return mId
    End Function

    ''' <summary>
    ''' No rules are registered, so ValidationRules.CheckRules in DataPortal_Create finds nothing to
    ''' break and IsValid stays True unless rules are added here.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()
    End Sub

    Protected Overrides Sub AddAuthorizationRules()
    End Sub
    '    #End Region

    Public Shared Function CanAddObject() As Boolean
        ' All four permission checks return True unconditionally, so any caller may create, fetch,
        ' edit or delete groups.
        Return True
    End Function

    Public Shared Function CanGetObject() As Boolean
        Return True
    End Function

    Public Shared Function CanEditObject() As Boolean
        Return True
    End Function

    Public Shared Function CanDeleteObject() As Boolean
        Return True
    End Function

    Public Shared Function NewKelompok() As Kelompok

        ' Id 0 is only a starting value: DataPortal_Insert overwrites it with max(Id)+1 when the
        ' object is first saved.
        Return DataPortal.Create(Of Kelompok)(New Criteria(0))
    End Function

    Public Shared Function NewKelompok(ByVal Id As Long) As Kelompok
        ' Seeds the new object with the given Id, but Insert still replaces it with max(Id)+1, so
        ' this Id does not survive a save.
        Return DataPortal.Create(Of Kelompok)(New Criteria(Id))
    End Function

    Public Shared Function GetKelompok(ByVal Id As Long) As Kelompok
        ' DataPortal_Fetch throws DataException when no row has this Id.
        Return DataPortal.Fetch(Of Kelompok)(New Criteria(Id))
    End Function

    Public Shared Function GetKelompok(ByVal CriteriaInfo As CriteriaInfo) As Kelompok
        ' Looks up by exact name instead of Id, using the Kelompok text inside the CriteriaInfo.
        Return DataPortal.Fetch(Of Kelompok)(New Criteria(CriteriaInfo))
    End Function

    Public Shared Sub DeleteKelompok(ByVal Id As Long)
        ' Deletes straight in the database without loading the object first.
        DataPortal.Delete(New Criteria(Id))
    End Sub

    Public Overrides Function Save() As Kelompok
        ' CSLA's Save can return a different instance from the one it was called on, so callers
        ' should keep using the returned object.
        Return MyBase.Save()
    End Function

    ''' <summary>
    ''' An object made with New skips DataPortal_Create, so mId stays -1 and no rules are checked.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' RunLocal keeps creation on the client, so no database is touched; only the Id from the
    ''' criteria is stored before the empty rule set is checked.
    ''' </summary>
    <RunLocal()> _
    Private Overloads Sub DataPortal_Create(ByVal Criteria As Criteria)
        mId = Criteria.Id
        ValidationRules.CheckRules()
    End Sub

    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' The Id query is the default; a CriteriaInfo switches both the SQL text and the bound
        ' parameter to a name lookup.
        Dim sql As String = "SELECT * FROM MST_TBL_Kelompok WHERE Id=@Id"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Kelompok WHERE Kelompok=@Kelompok"

        ' getMode() selects SqlClient or OleDb; both branches run the same SQL and must be changed
        ' together.
        If getMode() = DatabaseMode.sqlserver Then
            Using cnn As New SqlConnection(connRealEstate6)
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Kelompok", Criteria.CriteriaInfo.Kelompok)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            ' Only the first row is read. With no row the group is not found.
                            If Not dr.Read() Then Throw New DataException("Kelompok not found")
                            With dr
                                ' Item returns an Object that late binding converts to Long;
                                ' SafeDataReader.GetString turns a NULL name into an empty string.
                                mId = .Item("Id")
                                mKelompok = .GetString("Kelompok")
                            End With
                        End Using
                    End With
                End Using
            End Using

        Else
            ' OleDb binds parameters by position rather than by name, so every OleDb command here
            ' depends on adding values in the same order as their placeholders appear in the SQL.
            Using cnn As New OleDbConnection(connRealEstate6)
                cnn.Open()
                Using cmd As OleDbCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Kelompok", Criteria.CriteriaInfo.Kelompok)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Kelompok not found")
                            With dr
                                mId = .Item("Id")
                                mKelompok = .GetString("Kelompok")
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Manual tells CSLA to open no transaction, so the Id lookup in GetKelompokID and the INSERT
    ''' each run on their own connection.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Insert()


        Dim sql As String = "INSERT INTO MST_TBL_Kelompok (Id,Kelompok) values (@Id,@Kelompok)"
        ' Has to run before the parameters are bound, because it sets mId to the current max(Id)+1
        ' that the INSERT stores.
        GetKelompokID()
        If getMode() = DatabaseMode.sqlserver Then
            Using cnn As New SqlConnection(connRealEstate6)
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Kelompok", mKelompok)
                        .ExecuteNonQuery()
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
                        ' Adding @Id and then @Kelompok matches the VALUES list, which OleDb's
                        ' positional binding relies on.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Kelompok", mKelompok)
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Save calls this for an object that is not new.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Update()
        Dim sql As String = "UPDATE MST_TBL_Kelompok SET Kelompok=@Kelompok WHERE Id=@Id"

        If getMode() = DatabaseMode.sqlserver Then
            Using cnn As New SqlConnection(connRealEstate6)
                cnn.Open()
                ' Skips the UPDATE when nothing has changed; the connection is still opened and
                ' closed.
                If MyBase.IsDirty Then
                    Using cmd As SqlCommand = cnn.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Kelompok", mKelompok)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()

                        End With
                    End Using
                End If
            End Using
        Else
            Using cnn As New OleDbConnection(connRealEstate6)
                cnn.Open()
                If MyBase.IsDirty Then
                    Using cmd As OleDbCommand = cnn.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            ' @Kelompok is added before @Id to follow the SET ... WHERE order for
                            ' OleDb's positional binding.
                            .Parameters.AddWithValue("@Kelompok", mKelompok)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()

                        End With
                    End Using
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Save reaches this for an object marked for deletion; it reuses the criteria-based delete
    ''' with this object's Id.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Private Overloads Sub DataPortal_Delete(ByVal Criteria As Criteria)


        ' ExecuteNonQuery's row count is not checked, so deleting an Id that is not in the table
        ' completes without error.
        Dim sql As String = "DELETE FROM MST_TBL_Kelompok Where Id =@id"

        If getMode() = DatabaseMode.sqlserver Then
            Using cnn As New SqlConnection(connRealEstate6)
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Kelompok", Criteria.CriteriaInfo.Kelompok)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        .ExecuteNonQuery()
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
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Kelompok", Criteria.CriteriaInfo.Kelompok)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If
                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If


    End Sub

    ''' <summary>
    ''' Runs ExistsCommand through the data portal and reads Exists from the command instance the
    ''' portal returns after its DataPortal_Execute has run.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Long) As Boolean
        Dim result As ExistsCommand
        result = DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id))
        Return result.Exists
    End Function


    '#Region " Criteria "


    <Serializable()> _
   Private Class Criteria
        ''' <summary>
        ''' Id stays -1 when the CriteriaInfo constructor is used; the data methods test
        ''' CriteriaInfo first to choose the name lookup.
        ''' </summary>
        Public Id As Long = -1
        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal Id As Long)
            Me.Id = Id
        End Sub

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' Public carrier for a name to look up; the private constructor makes callers use
    ''' NewCriteriaInfo, and Kelompok starts empty rather than Nothing.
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

    '#Region "Private Methods"
    <Serializable()> _
    Private Class ExistsCommand
        Inherits CommandBase

        ''' <summary>
        ''' The Id to test is set by the constructor and serialized with the command to wherever
        ''' DataPortal_Execute runs; mExists holds the result that Exists returns.
        ''' </summary>
        Private mId As Long = -1
        Private mExists As Boolean = False

        Public ReadOnly Property Exists() As Boolean
            Get
                Return mExists
            End Get
        End Property

        Public Sub New(ByVal Id As Long)
            mId = Id
        End Sub

        Protected Overrides Sub DataPortal_Execute()

            Dim sql As String = "SELECT Id FROM MST_TBL_Kelompok WHERE Id = @Id"
            If getMode() = DatabaseMode.sqlserver Then
                Using cnn As New SqlConnection(connRealEstate6)
                    cnn.Open()
                    Using cmd As SqlCommand = cnn.CreateCommand
                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)
                            ' ExecuteScalar gives the Id of the first matching row, or Nothing
                            ' when no row matches; Convert.ToInt32(Nothing) is 0, so no match
                            ' yields False. Example: a stored Id 4 returns 4, which gives True.
                            Dim found As Long = Convert.ToInt32(.ExecuteScalar())
                            mExists = found > 0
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
                            .Parameters.AddWithValue("@Id", mId)
                            Dim found As Long = Convert.ToInt32(.ExecuteScalar())
                            mExists = found > 0
                        End With
                    End Using
                End Using
            End If
        End Sub

    End Class


    ''' <summary>
    ''' Sets mId to one more than the largest Id in the table, for example max 12 gives 13; only the
    ''' single value of the first result row is read.
    ''' </summary>
    Private Sub GetKelompokID()


        Dim sql As String = "SELECT max(Id) FROM MST_TBL_Kelompok"
        If getMode() = DatabaseMode.sqlserver Then
            Using cnn As New SqlConnection(connRealEstate6)
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            dr.Read()
                            With dr
                                mId = .Item(0) + 1
                            End With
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
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            dr.Read()
                            With dr
                                mId = .Item(0) + 1
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If
    End Sub


    ''' <summary>
    ''' Reports whether any MST_TBL_kontak row refers to the group through IdKelompok, using the
    ''' first matching value; Convert.ToInt64(Nothing) is 0, so a group with no references gives
    ''' False.
    ''' </summary>
    Public Shared Function UseOnProperty(ByVal id As Integer) As Boolean
        Dim sql As String = "SELECT IdKelompok FROM MST_TBL_kontak WHERE IdKelompok = @Id"

        If getMode() = DatabaseMode.sqlserver Then
            Using cnn As New SqlConnection(connRealEstate6)
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Id", id)
                        Dim found As Long = Convert.ToInt64(.ExecuteScalar())
                        ' Returning inside the Using blocks still disposes the command and the
                        ' connection.
                        Return found > 0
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
                        .Parameters.AddWithValue("@Id", id)
                        Dim found As Long = Convert.ToInt64(.ExecuteScalar())
                        Return found > 0
                    End With
                End Using
            End Using
        End If
    End Function

    '#End Region


End Class
