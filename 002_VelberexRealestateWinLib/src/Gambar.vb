' Editable CSLA business object for one row of MST_TBL_GAMBAR (Id, Nama, Path, IdProperti).
' Callers use the shared factory methods, which pass a private Criteria to the data portal. The
' portal then runs DataPortal_Create, DataPortal_Fetch or DataPortal_Delete, and Save routes to
' DataPortal_Insert, DataPortal_Update or DataPortal_DeleteSelf depending on the object's state.
' Every data method checks getMode() and runs the same SQL through either SqlClient or OleDb,
' using the connection string from connRealEstate6. Insert first calls GetGambarID to take the
' next Id, and the nested ExistsCommand answers Exists without loading the object.
Option Explicit On
Option Infer Off

Imports System
Imports System.Text
Imports Csla
Imports Csla.Data
Imports Velberex.Realestate.Win.Lib.Database
<Serializable()> _
Public Class Gambar
    Inherits BusinessBase(Of Gambar)

#Region " Business Properties and Methods "

#Region " Properties "

    ''' <summary>
    ''' Holds -1 until DataPortal_Create, DataPortal_Fetch or GetGambarID assigns it; it is the
    ''' object's identity through GetIdValue and the key used by update and delete.
    ''' </summary>
    Private mId As Integer = -1
    Private mNama As String = String.Empty
    Private mPath As String = String.Empty
    Private mIdProperti As Integer = -1

    ''' <summary>
    ''' DataObjectField(True, True) marks Id as primary key and identity for data-binding designers;
    ''' it is read-only because the data methods, not callers, set it.
    ''' </summary>
    <System.ComponentModel.DataObjectField(True, True)> _
    Public ReadOnly Property Id() As Integer
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            ' CanReadProperty(True) finds the property name from the call stack and throws if
            ' reading is denied, which is why NoInlining keeps this getter on the stack; with no
            ' rules in AddAuthorizationRules, reads are allowed.
            CanReadProperty(True)
            Return mId
        End Get
    End Property

    Public Property Nama() As String
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            CanReadProperty(True)
            Return mNama
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal value As String)
            ' Same stack-based check as the getters, applied to writes.
            CanWriteProperty(True)
            ' Assigning an equal value leaves the object clean; only a real change calls
            ' PropertyHasChanged, which marks the object dirty, reruns validation and raises
            ' PropertyChanged for Nama.
            If Not String.Equals(mNama, value) Then
                mNama = value
                PropertyHasChanged()
            End If

        End Set
    End Property

    Public Property Path() As String
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            CanReadProperty(True)
            Return mPath
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal value As String)
            CanWriteProperty(True)
            ' String.Equals treats Nothing and an empty string as different, so setting Nothing
            ' over the initial empty string counts as a change.
            If Not String.Equals(mPath, value) Then
                mPath = value
                PropertyHasChanged()
            End If

        End Set
    End Property

    Public Property IdProperti() As Integer
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Get
            CanReadProperty(True)
            Return mIdProperti
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal value As Integer)
            CanWriteProperty(True)
            ' For example, changing IdProperti from -1 to 5 marks the object dirty, while setting
            ' 5 again does nothing.
            If Not mIdProperti.Equals(value) Then
                mIdProperti = value
                PropertyHasChanged()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Both overrides only defer to BusinessBase, so validity and dirtiness follow CSLA's own
    ''' tracking.
    ''' </summary>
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

#End Region

#End Region

#Region " Validation Rules "

    ''' <summary>
    ''' CSLA uses this value for the object's Equals, GetHashCode and ToString, so two Gambar
    ''' objects with the same mId compare equal.
    ''' </summary>
    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    ''' <summary>
    ''' No validation rules are registered, so CheckRules never breaks a rule for this object.
    ''' </summary>
    Protected Overrides Sub AddBusinessRules()
    End Sub

#End Region

#Region " Authorization Rules "

    Protected Overrides Sub AddAuthorizationRules()
    End Sub

    ''' <summary>
    ''' These four shared checks return True unconditionally, so any user may add, get, edit or
    ''' delete.
    ''' </summary>
    Public Shared Function CanAddObject() As Boolean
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
#End Region

#Region " Factory Methods "

    ''' <summary>
    ''' The parameterless overload passes Id 0, so a new object starts with mId = 0 instead of the
    ''' field's -1.
    ''' </summary>
    Public Shared Function NewGambar() As Gambar
        Return DataPortal.Create(Of Gambar)(New Criteria(0))
    End Function

    ''' <summary>
    ''' The Id given here lives only in memory: DataPortal_Insert replaces it through GetGambarID
    ''' before the row is written.
    ''' </summary>
    Public Shared Function NewGambar(ByVal Id As Integer) As Gambar
        Return DataPortal.Create(Of Gambar)(New Criteria(Id))
    End Function

    Public Shared Function GetGambar(ByVal Id As Integer) As Gambar
        Return DataPortal.Fetch(Of Gambar)(New Criteria(Id))
    End Function

    ''' <summary>
    ''' Looks a picture up by its Nama, Path and IdProperti together instead of by Id; the Criteria
    ''' built from CriteriaInfo keeps Id at -1, and DataPortal_Fetch lets CriteriaInfo win.
    ''' </summary>
    Public Shared Function GetGambar(ByVal CriteriaInfo As CriteriaInfo) As Gambar
        Return DataPortal.Fetch(Of Gambar)(New Criteria(CriteriaInfo))
    End Function

    ''' <summary>
    ''' Deletes by Id straight through DataPortal_Delete without fetching the object first.
    ''' </summary>
    Public Shared Sub DeleteGambar(ByVal Id As Integer)
        DataPortal.Delete(New Criteria(Id))
    End Sub

    ''' <summary>
    ''' Only narrows the return type; Save itself decides between insert, update and delete.
    ''' </summary>
    Public Overrides Function Save() As Gambar
        Return MyBase.Save()
    End Function

    ''' <summary>
    ''' Private so objects are made only through the factory methods and the data portal.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' RunLocal makes the data portal run this on the client with no database access: it just
    ''' stores the criteria Id and runs the empty rule set.
    ''' </summary>
    <RunLocal()> _
    Private Sub DataPortal_Create(ByVal Criteria As Criteria)
        mId = Criteria.Id
        ValidationRules.CheckRules()
    End Sub

    ''' <summary>
    ''' If no row matches, Read returns False and a not-found DataException is thrown, so fetching
    ''' an unknown id raises an exception instead of returning an empty object.
    ''' </summary>
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' The Id query is the default; a non-Nothing CriteriaInfo switches to the three-column
        ' match, and the parameter block below must follow the same choice.
        Dim sql As String = "SELECT * FROM MST_TBL_GAMBAR WHERE ID=@Id"
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_GAMBAR WHERE Nama=@Nama AND Path=@Path AND IdProperti=@IdProperti"

        ' Both branches are identical apart from the ADO.NET provider; getMode() picks SQL Server,
        ' and any other mode takes the OleDb path.
        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6())
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Gambar not found")
                            With dr
                                ' Only the first matching row is loaded; if the
                                ' Nama/Path/IdProperti query matches several rows, the rest are
                                ' ignored.
                                mId = CInt(.Item("Id"))
                                ' SafeDataReader.GetString turns a database NULL into an empty
                                ' string.
                                mNama = .GetString("Nama")
                                mPath = .GetString("Path")
                                mIdProperti = CInt(.Item("IdProperti"))
                            End With
                        End Using
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        ' Here the values are added in the order Nama, Path, IdProperti, matching
                        ' the WHERE clause of the three-column query.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            If Not dr.Read() Then Throw New DataException("Gambar not found")
                            With dr
                                mId = CInt(.Item("Id"))
                                mNama = .GetString("Nama")
                                mPath = .GetString("Path")
                                mIdProperti = CInt(.Item("IdProperti"))
                            End With
                        End Using
                    End With
                End Using
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Manual means the data portal opens no transaction for this method; GetGambarID's query and
    ''' the INSERT run separately, each on its own connection.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Insert()
        Dim sql As String = "INSERT INTO MST_TBL_Gambar (Id,Nama,Path,idProperti) VALUES (@Id,@Nama,@Path,@IdProperti)"

        ' Overwrites mId with max(Id)+1 before the INSERT, so the row gets the next Id whatever
        ' the object held; the new value stays in mId afterwards.
        GetGambarID()

        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@id", mId)
                        .Parameters.AddWithValue("@Nama", mNama)
                        .Parameters.AddWithValue("@Path", mPath)
                        .Parameters.AddWithValue("@IdProperti", mIdProperti)

                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(connRealEstate6())
                cn.Open()
                Using cm As OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        ' Added in the order of the VALUES list (Id, Nama, Path, IdProperti),
                        ' which is what positional OleDb binding needs.
                        .Parameters.AddWithValue("@Id", mId)
                        .Parameters.AddWithValue("@Nama", mNama)
                        .Parameters.AddWithValue("@Path", mPath)
                        .Parameters.AddWithValue("@IdProperti", mIdProperti)

                        .ExecuteNonQuery()
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Rewrites Nama, Path and IdProperti of the row whose Id is mId; the Id itself does not change
    ''' on update.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_Update()
        Dim sql As String = "Update MST_TBL_Gambar SET Nama=@Nama,Path=@Path,IdProperti=@IdProperti WHERE Id=@Id"

        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6())
                cn.Open()
                ' The connection is opened in any case, but the UPDATE runs only when the object
                ' is dirty; a clean object leaves the row untouched.
                If MyBase.IsDirty Then
                    Using cm As SqlClient.SqlCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Nama", mNama)
                            .Parameters.AddWithValue("@Path", mPath)
                            .Parameters.AddWithValue("@IdProperti", mIdProperti)
                            ' For SqlClient the order does not matter, since parameters bind by
                            ' name.
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(connRealEstate6())
                cn.Open()
                If MyBase.IsDirty Then
                    Using cm As OleDb.OleDbCommand = cn.CreateCommand
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            ' OLE DB binding is positional, so @Nama, @Path, @IdProperti and @Id
                            ' must stay in the order their placeholders appear in sql.
                            .Parameters.AddWithValue("@Nama", mNama)
                            .Parameters.AddWithValue("@Path", mPath)
                            .Parameters.AddWithValue("@IdProperti", mIdProperti)
                            .Parameters.AddWithValue("@Id", mId)
                            .ExecuteNonQuery()
                        End With
                    End Using
                End If
            End Using
        End If

    End Sub

    ''' <summary>
    ''' CSLA calls this when Save runs on an object marked for deletion; it reuses DataPortal_Delete
    ''' with the object's own Id.
    ''' </summary>
    <Transactional(TransactionalTypes.Manual)> _
    Protected Overrides Sub DataPortal_DeleteSelf()
        DataPortal_Delete(New Criteria(mId))
    End Sub

    <Transactional(TransactionalTypes.Manual)> _
    Private Sub DataPortal_Delete(ByVal Criteria As Criteria)

        Dim sql As String = "DELETE FROM MST_TBL_Gambar WHERE id=@id"

        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6())

                cn.Open()

                Using cm As SqlClient.SqlCommand = cn.CreateCommand()

                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        ' Both callers, DeleteGambar and DataPortal_DeleteSelf, build Criteria
                        ' from an Id, so CriteriaInfo is Nothing and the Else branch supplies @Id.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        Else
                            .Parameters.AddWithValue("@Id", Criteria.Id)
                        End If

                        ' Deleting an Id with no row affects nothing and raises no error.
                        .ExecuteNonQuery()
                    End With

                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(connRealEstate6())

                cn.Open()

                Using cm As OleDb.OleDbCommand = cn.CreateCommand()

                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Path", Criteria.CriteriaInfo.Path)
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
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
    ''' Runs ExistsCommand through the data portal, which executes DataPortal_Execute and returns
    ''' the command with mExists filled in.
    ''' </summary>
    Public Shared Function Exists(ByVal Id As Integer) As Boolean
        Dim result As ExistsCommand
        result = DataPortal.Execute(Of ExistsCommand)(New ExistsCommand(Id))
        Return result.Exists
    End Function

#End Region

    ''' <summary>
    ''' Takes the next Id as one more than the largest in the table: with Ids 1, 4 and 7 present,
    ''' max(Id) is 7 and mId becomes 8.
    ''' </summary>
    Private Sub GetGambarID()
        Dim sql As String = "SELECT max(Id) FROM MST_TBL_Gambar"

        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6())

                cn.Open()

                Using cm As SqlClient.SqlCommand = cn.CreateCommand()

                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        Using dr As New SafeDataReader(.ExecuteReader)
                            ' The aggregate query returns one row, so the Read result is not
                            ' checked.
                            dr.Read()
                            With dr
                                ' The addition is done on the Object value returned by Item(0)
                                ' before CInt converts the sum.
                                mId = CInt(.Item(0) + 1)
                            End With
                        End Using
                    End With

                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(connRealEstate6)

                cn.Open()

                Using cm As OleDb.OleDbCommand = cn.CreateCommand()

                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        Using dr As New SafeDataReader(.ExecuteReader)
                            dr.Read()
                            With dr
                                mId = CInt(.Item(0) + 1)
                            End With
                        End Using
                    End With

                End Using
            End Using
        End If
    End Sub

#Region " Nested Classes "

    <Serializable()> _
    Private Class Criteria

        ''' <summary>
        ''' Stays -1 when the CriteriaInfo constructor is used; DataPortal_Fetch and
        ''' DataPortal_Delete test CriteriaInfo, not Id, to pick their query.
        ''' </summary>
        Public Id As Integer = -1
        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal Id As Integer)
            Me.Id = Id
        End Sub

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        ''' <summary>
        ''' Leaves Id at -1 and CriteriaInfo at Nothing, which DataPortal_Fetch would treat as a
        ''' lookup of Id -1.
        ''' </summary>
        Public Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' Search values for GetGambar(CriteriaInfo); callers build it with NewCriteriaInfo and fill
    ''' Nama, Path and IdProperti.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo

        Private mNama As String = String.Empty
        Private mPath As String = String.Empty
        ''' <summary>
        ''' Held as a string and passed as is to AddWithValue, so the provider sends it as string
        ''' data for the IdProperti comparison.
        ''' </summary>
        Private mIdProperti As String = String.Empty

        Public Property Nama() As String
            Get
                Return mNama
            End Get
            Set(ByVal value As String)
                mNama = value
            End Set
        End Property

        Public Property Path() As String
            Get
                Return mPath
            End Get
            Set(ByVal value As String)
                mPath = value
            End Set
        End Property

        Public Property IdProperti() As String
            Get
                Return mIdProperti
            End Get
            Set(ByVal value As String)
                mIdProperti = value
            End Set
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        ''' <summary>
        ''' Private so instances come only from NewCriteriaInfo.
        ''' </summary>
        Private Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' Command object that checks for a row without loading a Gambar; it goes to the data portal
    ''' carrying mId and comes back carrying mExists.
    ''' </summary>
    <Serializable()> _
    Private Class ExistsCommand
        Inherits CommandBase

        Private mId As Integer = -1
        Private mExists As Boolean = False

        Public ReadOnly Property Exists() As Boolean
            Get
                Return mExists
            End Get
        End Property

        Public Sub New(ByVal Id As Integer)
            mId = Id
        End Sub

        Protected Overrides Sub DataPortal_Execute()
            Dim sql As String = "SELECT Id FROM MST_TBL_Gambar WHERE Id = @Id"

            If getMode() = DatabaseMode.sqlserver Then
                Using cn As New SqlClient.SqlConnection(connRealEstate6())
                    cn.Open()
                    Using cm As SqlClient.SqlCommand = cn.CreateCommand()
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)

                            ' ExecuteScalar returns the first Id, or Nothing when no row matches;
                            ' Convert.ToInt32 turns Nothing into 0, so a missing row gives False
                            ' and, for example, Id 12 gives True.
                            Dim result As Integer = Convert.ToInt32(.ExecuteScalar())
                            mExists = result > 0
                        End With
                    End Using
                End Using
            Else
                Using cn As New OleDb.OleDbConnection(connRealEstate6)
                    cn.Open()
                    Using cm As OleDb.OleDbCommand = cn.CreateCommand()
                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@Id", mId)

                            Dim result As Integer = Convert.ToInt32(.ExecuteScalar())
                            mExists = result > 0
                        End With
                    End Using
                End Using
            End If
        End Sub
    End Class


#End Region

End Class
