' Loads contacts joined with their group name into a read-only CSLA list, and looks them up by
' position or by Id. Callers use the shared factories, which hand a private Criteria to
' DataPortal.Fetch. The portal then calls DataPortal_Fetch, which chooses SqlClient or OleDb by
' Database.getMode, runs either the full query or an exact-match filter taken from a CriteriaInfo,
' and turns each row into a KontakInfo. The list accepts additions only inside that fetch.
' CriteriaInfo is the filter object a caller fills in before calling GetKontakList.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Csla
Imports Csla.Data

<Serializable()> _
Public Class KontakList
    Inherits ReadOnlyListBase(Of KontakList, KontakInfo)

#Region " Business Methods "

    ''' <summary>
    ''' Index is a zero-based position. With two Default overloads, an Integer argument picks this
    ''' one, so list(5) returns the sixth item; an Id lookup must pass a Long, as in list(5L).
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal Index As Integer) As KontakInfo
        Get
            Return MyBase.Items(Index)
        End Get
    End Property

    ''' <summary>
    ''' Scans in list order and returns the first contact whose Id matches, or Nothing when none
    ''' does; GetItem below does the same as a named method.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal Id As Long) As KontakInfo
        Get
            For Each child As KontakInfo In MyBase.Items
                If child.Id.Equals(Id) Then
                    Return child
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public Function GetItem(ByVal Id As Long) As KontakInfo
        For Each child As KontakInfo In MyBase.Items
            If child.Id.Equals(Id) Then
                Return child
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Same linear scan as GetItem, but it reports only whether a match exists.
    ''' </summary>
    Public Function Contains(ByVal Id As Long) As Boolean
        For Each child As KontakInfo In MyBase.Items
            If child.Id.Equals(Id) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Matches through KontakInfo.Equals, which goes by the Id from GetIdValue, so a different
    ''' instance carrying the same Id is still found.
    ''' </summary>
    Public Function Contains(ByVal Item As KontakInfo) As Boolean
        For Each child As KontakInfo In MyBase.Items
            If child.Equals(Item) Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region

#Region " Factory Methods "

    ''' <summary>
    ''' Returns a list with no rows without touching the database.
    ''' </summary>
    Public Shared Function EmptyList() As KontakList
        Return New KontakList()
    End Function

    Public Shared Function GetKontakList() As KontakList
        ' A Criteria without a CriteriaInfo makes DataPortal_Fetch load every contact.
        Return DataPortal.Fetch(Of KontakList)(New Criteria())
    End Function

    ''' <summary>
    ''' Passing Nothing here also loads every contact, because DataPortal_Fetch filters only when
    ''' CriteriaInfo is set.
    ''' </summary>
    Public Shared Function GetKontakList(ByVal CriteriaInfo As CriteriaInfo) As KontakList
        Return DataPortal.Fetch(Of KontakList)(New Criteria(CriteriaInfo))
    End Function

    ''' <summary>
    ''' Private, so lists come only from the factories and the data portal.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
#End Region

#Region " Data Access "
    ''' <summary>
    ''' Serializable so the data portal can carry it across to where the fetch runs; CriteriaInfo
    ''' stays Nothing for an unfiltered fetch.
    ''' </summary>
    <Serializable()> _
    Private Class Criteria
        Public CriteriaInfo As CriteriaInfo
        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
            ' do nothing
        End Sub
    End Class

    ''' <summary>
    ''' The data portal calls this for both GetKontakList overloads.
    ''' </summary>
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' Change notifications are switched off while rows are added one at a time, and switched
        ' back on after both provider branches finish.
        Me.RaiseListChangedEvents = False
        ' The join is written in the where clause, so a contact whose idkelompok has no matching
        ' mst_tbl_kelompok row is left out of the result.
        Dim sql As String = "select a.id,a.nama,a.alamat,a.kota,a.kodepos,a.telepon,a.handphone," & _
                                          "a.email,a.deskripsi,a.idkelompok,b.kelompok " & _
                                "from mst_tbl_kontak a,mst_tbl_kelompok b " & _
                                "where a.idkelompok=b.id ORDER BY Nama ASC"
        ' The filter demands equality on all nine fields at once, so fields left at their defaults
        ' still count. An empty string matches only empty columns, IdKelompok -1 matches only -1,
        ' and a NULL column never matches. For example, setting only Kota finds just the rows
        ' whose other text columns are empty and whose idkelompok is -1.
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "select a.id,a.nama,a.alamat,a.kota,a.kodepos,a.telepon,a.handphone,a.email,a.deskripsi,a.idkelompok,b.kelompok from mst_tbl_kontak a,mst_tbl_kelompok b where a.idkelompok=b.id AND a.nama=@Nama AND a.alamat=@Alamat AND a.kota=@Kota AND a.kodepos=@KodePos AND a.telepon=@Telepon AND a.handphone=@Handphone AND a.email=@Email AND a.deskripsi=@Deskripsi AND a.idkelompok=@IdKelompok ORDER BY Nama ASC"
        ' Both providers get the same connection string and differ only in their ADO.NET classes,
        ' so any change to the query, the parameters or the row handling must be made in both
        ' branches.
        If Database.getMode = DatabaseMode.sqlserver Then

            Using connection As New SqlConnection(Database.connRealEstate6)
                connection.Open()

                Using command As SqlCommand = connection.CreateCommand()
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        ' Parameters are added only when the filter query with its placeholders is
                        ' in use.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Alamat", Criteria.CriteriaInfo.Alamat)
                            .Parameters.AddWithValue("@Kota", Criteria.CriteriaInfo.Kota)
                            .Parameters.AddWithValue("@KodePos", Criteria.CriteriaInfo.KodePos)
                            .Parameters.AddWithValue("@Telepon", Criteria.CriteriaInfo.Telepon)
                            .Parameters.AddWithValue("@Handphone", Criteria.CriteriaInfo.Handphone)
                            .Parameters.AddWithValue("@Email", Criteria.CriteriaInfo.Email)
                            .Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)
                            .Parameters.AddWithValue("@IdKelompok", Criteria.CriteriaInfo.IdKelompok)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            ' IsReadOnly is lifted only around the Add calls, because the
                            ' read-only base list rejects additions while it is set.
                            Me.IsReadOnly = False

                            While dr.Read
                                ' KontakInfo reads each column by name, so the order of columns in
                                ' the select list does not matter.
                                Dim child As KontakInfo = New KontakInfo(dr)
                                MyBase.Add(child)
                            End While
                            Me.IsReadOnly = True
                        End Using
                    End With

                End Using
            End Using
        Else
            Using connection As New OleDbConnection(Database.connRealEstate6)
                connection.Open()

                Using command As OleDbCommand = connection.CreateCommand()
                    With command
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        ' OleDb binds parameters by position rather than by name, so these calls
                        ' must stay in the same order as the placeholders in the filter query.
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Nama", Criteria.CriteriaInfo.Nama)
                            .Parameters.AddWithValue("@Alamat", Criteria.CriteriaInfo.Alamat)
                            .Parameters.AddWithValue("@Kota", Criteria.CriteriaInfo.Kota)
                            .Parameters.AddWithValue("@KodePos", Criteria.CriteriaInfo.KodePos)
                            .Parameters.AddWithValue("@Telepon", Criteria.CriteriaInfo.Telepon)
                            .Parameters.AddWithValue("@Handphone", Criteria.CriteriaInfo.Handphone)
                            .Parameters.AddWithValue("@Email", Criteria.CriteriaInfo.Email)
                            .Parameters.AddWithValue("@Deskripsi", Criteria.CriteriaInfo.Deskripsi)
                            .Parameters.AddWithValue("@IdKelompok", Criteria.CriteriaInfo.IdKelompok)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            Me.IsReadOnly = False

                            While dr.Read
                                Dim child As KontakInfo = New KontakInfo(dr)
                                MyBase.Add(child)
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

#Region " CriteriaInfo "
    ''' <summary>
    ''' Filter the caller fills in for GetKontakList. Its defaults are empty strings and an
    ''' IdKelompok of -1, and the filter query compares all of them literally.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mNama As String = String.Empty

        Public Property Nama() As String
            Get
                Return mNama
            End Get
            Set(ByVal value As String)
                mNama = value
            End Set
        End Property

        Private mAlamat As String = String.Empty

        Public Property Alamat() As String
            Get
                Return mAlamat
            End Get
            Set(ByVal value As String)
                mAlamat = value
            End Set
        End Property

        Private mKota As String = String.Empty

        Public Property Kota() As String
            Get
                Return mKota
            End Get
            Set(ByVal value As String)
                mKota = value
            End Set
        End Property

        Private mKodePos As String = String.Empty

        Public Property KodePos() As String
            Get
                Return mKodePos
            End Get
            Set(ByVal value As String)
                mKodePos = value
            End Set
        End Property

        Private mTelepon As String = String.Empty

        Public Property Telepon() As String
            Get
                Return mTelepon
            End Get
            Set(ByVal value As String)
                mTelepon = value
            End Set
        End Property

        Private mHandphone As String = String.Empty

        Public Property Handphone() As String
            Get
                Return mHandphone
            End Get
            Set(ByVal value As String)
                mHandphone = value
            End Set
        End Property

        Private mEmail As String = String.Empty

        Public Property Email() As String
            Get
                Return mEmail
            End Get
            Set(ByVal value As String)
                mEmail = value
            End Set
        End Property

        Private mDeskripsi As String = String.Empty

        Public Property Deskripsi() As String
            Get
                Return mDeskripsi
            End Get
            Set(ByVal value As String)
                mDeskripsi = value
            End Set
        End Property

        Private mIdKelompok As Long = -1

        Public Property IdKelompok() As Long
            Get
                Return mIdKelompok
            End Get
            Set(ByVal value As Long)
                mIdKelompok = value
            End Set
        End Property
        ''' <summary>
        ''' The constructor is private, so this is the only way to create a CriteriaInfo outside the
        ''' class.
        ''' </summary>
        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()
            ' do nothing
        End Sub
    End Class
#End Region

End Class
