' Loads a read-only, searchable collection of property records through the CSLA data portal and
' offers lookups by position, by Id and by item. A caller builds a CriteriaInfo with
' NewCriteriaInfo, sets any of its text filters and the Saleable flag, and passes it to
' GetPropertiList. The private Criteria wrapper carries that object to DataPortal_Fetch.
' DataPortal_Fetch picks SqlClient or OleDb from Database.getMode, builds a SELECT from the
' filters that are set plus a Saleable test, binds each value as a parameter, and turns each
' returned row into a PropertiInfo. With no CriteriaInfo it reads the whole source unfiltered, and
' the list is unlocked only while rows are being added.
Imports System
Imports Csla
Imports Csla.Data
Imports System.Data.SqlClient

''' <summary>
''' Inherits CSLA's ReadOnlyListBase, so outside code cannot add or remove elements; only
''' DataPortal_Fetch unlocks the list, and only while it loads. The Serializable attribute lets the
''' filled list be returned through the data portal.
''' </summary>
<Serializable()> _
Public Class PropertiList
    Inherits ReadOnlyListBase(Of PropertiList, PropertiInfo)

#Region " Business Methods "



    ''' <summary>
    ''' Positional access, unlike the Integer overload below. The Long is narrowed with
    ''' Convert.ToInt32 for the underlying Items collection, so a value beyond the Integer range
    ''' throws, and so does an index past the end of the list.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Long) As PropertiInfo
        Get
            Return Me.Items(Convert.ToInt32(Index))
        End Get
    End Property

    ''' <summary>
    ''' Looks up by Id, not by position. It scans the list and returns the first PropertiInfo whose
    ''' Id equals the argument, or Nothing if none does. Because the positional overload takes Long,
    ''' an Integer argument such as list(3) binds here and searches for Id 3. To get the fourth
    ''' element, pass a Long, as in list(3L).
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Id As Integer) As PropertiInfo
        Get
            For Each pro As PropertiInfo In Me
                If pro.Id.Equals(Id) Then
                    Return pro
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Performs the same Id search as the Integer default property, but as a named method, so the
    ''' call cannot be mistaken for positional access. Returns Nothing when the list is empty or no
    ''' Id matches.
    ''' </summary>
    Public Function GetItem(ByVal Id As Integer) As PropertiInfo

        For Each pro As PropertiInfo In Me
            If pro.Id.Equals(Id) Then
                Return pro
            End If
        Next
        Return Nothing

    End Function

    ''' <summary>
    ''' Stops at the first element whose Id matches, so duplicate Ids do not change the result; an
    ''' empty list returns False.
    ''' </summary>
    Public Function Contains(ByVal Id As Integer) As Boolean

        For Each pro As PropertiInfo In Me
            If pro.Id.Equals(Id) Then
                Return True
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Matching uses PropertiInfo's own Equals. Whether a separate instance carrying the same data
    ''' counts as contained therefore depends on how that type defines equality, not on the Id
    ''' comparison used by the other lookups.
    ''' </summary>
    Public Function Contains(ByVal Item As PropertiInfo) As Boolean

        For Each pro As PropertiInfo In Me
            If pro.Equals(Item) Then
                Return True
            End If
        Next
        Return False

    End Function

#End Region

#Region " Static Factory Methods "

    ''' <summary>
    ''' Returns a list with no rows without calling the data portal, so no database access takes
    ''' place.
    ''' </summary>
    Public Shared Function EmptyList() As PropertiList
        Return New PropertiList
    End Function
    Public Shared Function GetPropertiList() As PropertiList
        ' New Criteria() leaves CriteriaInfo as Nothing, which sends DataPortal_Fetch down its
        ' unfiltered path. That path returns every row of the source, whatever its Saleable value.
        Return DataPortal.Fetch(Of PropertiList)(New Criteria())
    End Function

    Public Shared Function GetPropertiList(ByVal CriteriaInfo As CriteriaInfo) As PropertiList
        ' Passing Nothing gives the same unfiltered result as the parameterless overload. Any
        ' non-Nothing CriteriaInfo, even a fresh one with nothing set, also applies the Saleable
        ' condition.
        Return DataPortal.Fetch(Of PropertiList)(New Criteria(CriteriaInfo))
    End Function
    ''' <summary>
    ''' The private constructor forces callers through the factory methods; the CSLA data portal
    ''' creates its own instance before calling DataPortal_Fetch.
    ''' </summary>
    Private Sub New()
        ' require use of factory methods
    End Sub

#End Region

#Region " Data Access "

    ' used to load criteria parameters
    <Serializable()> _
    Private Class Criteria

        ''' <summary>
        ''' DataPortal_Fetch tests only this field. Nothing selects the unfiltered query, and any
        ''' instance selects the filtered one.
        ''' </summary>
        Public CriteriaInfo As CriteriaInfo
        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub
        ''' <summary>
        ''' Used by the parameterless GetPropertiList, leaving CriteriaInfo as Nothing so the fetch
        ''' is unfiltered.
        ''' </summary>
        Public Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' Holds the search values. DataPortal_Fetch skips any string property that equals
    ''' String.Empty. VB's = operator treats Nothing as equal to String.Empty, so setting a property
    ''' to Nothing also switches that filter off. Saleable has no off state and is matched on every
    ''' filtered fetch.
    ''' </summary>
    <Serializable()> _
   Public Class CriteriaInfo

        ' Variabel Pencarian
        Private mIdDaerah As String
        Private mIdTransaksi As String
        Private mIdHadap As String
        Private mIdSertifikat As String
        Private mIdKontak As String
        Private mIdStatus As String
        Private mIdTipe As String
        Private mIdListrik As String
        Private mLokasi As String
        ''' <summary>
        ''' Harga alone gives an exact price match, and Harga together with HargaAntara gives a
        ''' BETWEEN range. A non-empty HargaPencarian takes precedence over both and supplies its
        ''' own range.
        ''' </summary>
        Private mHarga As String
        Private mHargaAntara As String
        Private mHargaPencarian As String
        Private mLT As String
        Private mLB As String
        Private mTLP As String
        Private mKT As String
        Private mKM As String
        Private mGambar As String
        Private mDeskripsi As String
        ''' <summary>
        ''' The constructor sets only the string fields, so these two keep the SmartDate default
        ''' value.
        ''' </summary>
        Private mCreatedOn As SmartDate
        Private mLastUpdate As SmartDate
        ''' <summary>
        ''' Defaults to False. A fresh CriteriaInfo therefore returns only rows whose Saleable
        ''' column equals False until this property is set to True.
        ''' </summary>
        Private mSaleable As Boolean

        ' PROPERTI PENCARIAN
        Property IdDaerah() As String
            Get
                Return Me.mIdDaerah
            End Get
            Set(ByVal Value As String)
                mIdDaerah = Value
            End Set
        End Property
        Property IdTransaksi() As String
            Get
                Return Me.mIdTransaksi
            End Get
            Set(ByVal Value As String)
                mIdTransaksi = Value
            End Set
        End Property
        Property IdHadap() As String
            Get
                Return Me.mIdHadap
            End Get
            Set(ByVal Value As String)
                mIdHadap = Value
            End Set
        End Property
        Property IdSertifikat() As String
            Get
                Return Me.mIdSertifikat
            End Get
            Set(ByVal Value As String)
                mIdSertifikat = Value
            End Set
        End Property

        Property IdKontak() As String
            Get
                Return Me.mIdKontak
            End Get

            Set(ByVal Value As String)
                mIdKontak = Value
            End Set
        End Property


        Property IdStatus() As String
            Get
                Return Me.mIdStatus
            End Get

            Set(ByVal Value As String)
                mIdStatus = Value
            End Set
        End Property
        Property IdTipe() As String
            Get
                Return Me.mIdTipe
            End Get
            Set(ByVal Value As String)
                mIdTipe = Value
            End Set
        End Property

        Property IdListrik() As String
            Get
                Return Me.mIdListrik
            End Get
            Set(ByVal Value As String)
                mIdListrik = Value
            End Set
        End Property

        Property Lokasi() As String
            Get
                Return Me.mLokasi
            End Get

            Set(ByVal Value As String)
                mLokasi = Value
            End Set
        End Property

        Property Harga() As String
            Get
                Return Me.mHarga
            End Get
            Set(ByVal Value As String)
                mHarga = Value
            End Set
        End Property

        Property HargaAntara() As String
            Get
                Return Me.mHargaAntara
            End Get
            Set(ByVal Value As String)
                mHargaAntara = Value
            End Set
        End Property

        Property HargaPencarian() As String
            Get
                Return Me.mHargaPencarian
            End Get
            Set(ByVal Value As String)
                mHargaPencarian = Value
            End Set
        End Property

        Property LT() As String
            Get
                Return Me.mLT
            End Get
            Set(ByVal Value As String)
                mLT = Value
            End Set
        End Property
        Property LB() As String
            Get
                Return Me.mLB
            End Get
            Set(ByVal Value As String)
                mLB = Value
            End Set
        End Property
        Property TLP() As String
            Get
                Return Me.mTLP
            End Get
            Set(ByVal Value As String)
                mTLP = Value
            End Set
        End Property
        Property KT() As String
            Get
                Return Me.mKT
            End Get
            Set(ByVal Value As String)
                mKT = Value
            End Set
        End Property

        Property KM() As String
            Get
                Return Me.mKM
            End Get
            Set(ByVal Value As String)
                mKM = Value
            End Set
        End Property

        Property Gambar() As String
            Get
                Return Me.mGambar
            End Get
            Set(ByVal Value As String)
                mGambar = Value
            End Set
        End Property

        Property Deskripsi() As String
            Get
                Return Me.mDeskripsi
            End Get
            Set(ByVal Value As String)
                mDeskripsi = Value
            End Set
        End Property

        Property CreatedOn() As SmartDate
            Get
                Return Me.mCreatedOn
            End Get
            Set(ByVal Value As SmartDate)
                mCreatedOn = Value
            End Set
        End Property

        Property LastUpdate() As SmartDate
            Get
                Return Me.mLastUpdate
            End Get
            Set(ByVal Value As SmartDate)
                mLastUpdate = Value
            End Set
        End Property

        Property Saleable() As Boolean
            Get
                Return Me.mSaleable
            End Get
            Set(ByVal Value As Boolean)
                mSaleable = Value
            End Set
        End Property
        ''' <summary>
        ''' The constructor is private, so this is how code outside the class obtains a
        ''' CriteriaInfo; every string filter starts empty and Saleable starts False.
        ''' </summary>
        Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo
        End Function

        ' Pelaksanaan konstruktur variabel pencarian
        Private Sub New()
            ' Starting each string at String.Empty means an untouched property adds no condition
            ' to the query. Only the properties a caller sets narrow the search.
            mIdDaerah = String.Empty
            mIdTransaksi = String.Empty
            mIdHadap = String.Empty
            mIdSertifikat = String.Empty
            mIdKontak = String.Empty
            mIdStatus = String.Empty
            mIdTipe = String.Empty
            mIdListrik = String.Empty
            mLokasi = String.Empty
            mHarga = String.Empty
            mHargaAntara = String.Empty
            mHargaPencarian = String.Empty

            mLT = String.Empty
            mLB = String.Empty
            mTLP = String.Empty
            mKT = String.Empty
            mKM = String.Empty
            mGambar = String.Empty
            mDeskripsi = String.Empty
        End Sub
    End Class

    ''' <summary>
    ''' Called by the CSLA data portal for both GetPropertiList overloads; it fills this instance in
    ''' place. The two database branches build their filters with the same steps but are separate
    ''' code, so a change made to one branch does not reach the other.
    ''' </summary>
    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' turn off ListChanged events on the list itself
        ' while it is being loaded
        Me.RaiseListChangedEvents = False


        ' Database.getMode chooses the provider. The SqlClient branch reads MST_VIEW_PROPERTI; the
        ' other branch uses OleDb with the same connection string and reads QRY_TBL_PROPERTI.
        If Database.getMode = DatabaseMode.sqlserver Then

            ' The nested Using blocks close the reader, command and connection even when an
            ' exception leaves the method.
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand()
                    cm.CommandType = CommandType.Text
                    ' IsFirstAnd stays False until a condition is written. The first condition is
                    ' prefixed with " Where" and each later one with " and". Example: IdTransaksi
                    ' "2", Lokasi "abc", other strings empty and Saleable False. This yields
                    ' SELECT * FROM MST_VIEW_PROPERTI Where idtransaksi=@idtransaksi and lokasi
                    ' like @lokasi and Saleable=@Saleable ORDER BY Lokasi ASC, bound to "2",
                    ' "%abc%" and False.
                    Dim IsFirstAnd As Boolean = False

                    ' A Nothing CriteriaInfo skips every filter, including Saleable, and runs the
                    ' fixed query in the Else part.
                    If Not Criteria.CriteriaInfo Is Nothing Then

                        Dim selectStatment As String
                        ' The base text ends with a space and every appended fragment begins with
                        ' one. The fragments join correctly in any combination, at the cost of a
                        ' harmless double space before the first Where.
                        selectStatment = "SELECT * FROM MST_VIEW_PROPERTI "

                        ' Pencarian per Daerah
                        If Not Criteria.CriteriaInfo.IdDaerah = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idDaerah=@idDaerah"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " idDaerah=@idDaerah"
                            End If
                            ' A parameter is added only inside the same If as its clause. The
                            ' command therefore carries a value exactly for each placeholder that
                            ' appears in the text.
                            cm.Parameters.AddWithValue("@IdDaerah", Criteria.CriteriaInfo.IdDaerah)
                        End If

                        ' Pencarian per Transaksi
                        If Not Criteria.CriteriaInfo.IdTransaksi = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idtransaksi=@idtransaksi"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idtransaksi=@idtransaksi"
                            End If
                            cm.Parameters.AddWithValue("@IdTransaksi", Criteria.CriteriaInfo.IdTransaksi)
                        End If

                        ' Pencarian per Hadap
                        If Not Criteria.CriteriaInfo.IdHadap = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idHadap=@idHadap"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idHadap=@idHadap"
                            End If
                            cm.Parameters.AddWithValue("@IdHadap", Criteria.CriteriaInfo.IdHadap)
                        End If

                        ' Pencarian Per Sertifikat

                        If Not Criteria.CriteriaInfo.IdSertifikat = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idSertifikat=@idSertifikat"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idSertifikat=@idSertifikat"
                            End If
                            cm.Parameters.AddWithValue("@IdSertifikat", Criteria.CriteriaInfo.IdSertifikat)
                        End If

                        ' Pencarian per KONTAK

                        If Not Criteria.CriteriaInfo.IdKontak = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idKontak=@idKontak"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idKontak=@idKontak"
                            End If
                            cm.Parameters.AddWithValue("@IdKontak", Criteria.CriteriaInfo.IdKontak)
                        End If

                        ' Pencarian per Status
                        If Not Criteria.CriteriaInfo.IdStatus = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idStatus=@idStatus"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idStatus=@idStatus"
                            End If
                            cm.Parameters.AddWithValue("@IdStatus", Criteria.CriteriaInfo.IdStatus)
                        End If

                        ' Pencarian per Tipe
                        If Not Criteria.CriteriaInfo.IdTipe = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idTipe=@idtipe"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idTipe=@idTipe"
                            End If
                            cm.Parameters.AddWithValue("@IdTipe", Criteria.CriteriaInfo.IdTipe)
                        End If

                        ' Pencarian per Idlistrik

                        If Not Criteria.CriteriaInfo.IdListrik = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idlistrik=@idlistrik"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idListrik=@idListrik"
                            End If
                            cm.Parameters.AddWithValue("@IdListrik", Criteria.CriteriaInfo.IdListrik)
                        End If

                        ' Pencarian per Lokasi

                        If Not Criteria.CriteriaInfo.Lokasi = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where lokasi like @lokasi"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and lokasi like @lokasi"
                            End If
                            ' The search text is wrapped in % so LIKE matches it anywhere in the
                            ' location column; for example "abc" matches "xabcx". A % or _ typed
                            ' by the caller inside Lokasi also acts as a wildcard.
                            cm.Parameters.AddWithValue("@lokasi", "%" & Criteria.CriteriaInfo.Lokasi & "%")
                        End If

                        ' Pencarian per Harga

                        If Criteria.CriteriaInfo.HargaPencarian = String.Empty Then

                            ' This test runs only when HargaPencarian is empty. With both bounds
                            ' set, the range is inclusive: Harga "100" and HargaAntara "200" match
                            ' prices 100 through 200. With Harga alone, only an exact price
                            ' matches. HargaAntara without Harga adds no price condition at all.
                            ' The bound values are passed as strings.
                            If Not Criteria.CriteriaInfo.Harga = String.Empty And Not Criteria.CriteriaInfo.HargaAntara = String.Empty Then
                                If Not IsFirstAnd Then
                                    selectStatment &= " Where harga between @harga and @hargaAntara"
                                    IsFirstAnd = True
                                Else
                                    selectStatment &= " and harga between @harga and @hargaAntara"
                                End If
                                cm.Parameters.AddWithValue("@harga", Criteria.CriteriaInfo.Harga)
                                cm.Parameters.AddWithValue("@HargaAntara", Criteria.CriteriaInfo.HargaAntara)
                            ElseIf Not Criteria.CriteriaInfo.Harga = String.Empty Then
                                If Not IsFirstAnd Then
                                    selectStatment &= " Where harga=@harga"
                                    IsFirstAnd = True
                                Else
                                    selectStatment &= " and harga=@harga"
                                End If
                                cm.Parameters.AddWithValue("@harga", Criteria.CriteriaInfo.Harga)
                            End If
                        Else
                            ' A non-empty HargaPencarian is used as the key for
                            ' HargaPencarian.GetHargaPencarian. The returned object's HargaMin and
                            ' HargaMax become the inclusive BETWEEN bounds, and any Harga or
                            ' HargaAntara values are ignored.
                            Dim objHP As [Lib].HargaPencarian = [Lib].HargaPencarian.GetHargaPencarian(Criteria.CriteriaInfo.HargaPencarian)
                            If Not IsFirstAnd Then
                                selectStatment &= " Where harga between @harga and @hargaAntara"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and harga between @harga and @hargaAntara"
                            End If
                            ' The two range parameters are added in the same order as their
                            ' placeholders appear in the BETWEEN clause.
                            cm.Parameters.AddWithValue("@harga", objHP.HargaMin)
                            cm.Parameters.AddWithValue("@HargaAntara", objHP.HargaMax)
                        End If

                        ' Pencarian per LT
                        If Not Criteria.CriteriaInfo.LT = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where LT=@LT"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and LT=@LT"
                            End If
                            ' LT, LB, TLP, KT and KM are each plain equality tests against the
                            ' string the caller supplied. No range or LIKE matching is applied to
                            ' these fields.
                            cm.Parameters.AddWithValue("@LT", Criteria.CriteriaInfo.LT)
                        End If

                        ' Pencarian per LB
                        If Not Criteria.CriteriaInfo.LB = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where Lb=@Lb"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and Lb=@Lb"
                            End If
                            cm.Parameters.AddWithValue("@Lb", Criteria.CriteriaInfo.LB)
                        End If

                        ' Pencarian per TLP
                        If Not Criteria.CriteriaInfo.TLP = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where TLP=@TLP"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and TLP=@TLP"
                            End If
                            cm.Parameters.AddWithValue("@TLP", Criteria.CriteriaInfo.TLP)
                        End If

                        ' Pencarian per KT
                        If Not Criteria.CriteriaInfo.KT = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where KT=@KT"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and KT=@KT"
                            End If
                            cm.Parameters.AddWithValue("@KT", Criteria.CriteriaInfo.KT)
                        End If

                        ' Pencarian per KM
                        If Not Criteria.CriteriaInfo.KM = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where KM=@KM"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and KM=@KM"
                            End If
                            cm.Parameters.AddWithValue("@KM", Criteria.CriteriaInfo.KM)
                        End If

                        ' The Saleable condition is added without any emptiness test, so a
                        ' filtered fetch never mixes rows with different Saleable values. When no
                        ' other filter was set, this becomes the only condition and takes the
                        ' Where prefix.
                        If Not IsFirstAnd Then
                            selectStatment &= " Where Saleable=@Saleable"
                            IsFirstAnd = True
                        Else
                            selectStatment &= " and Saleable=@Saleable"
                        End If
                        cm.Parameters.AddWithValue("@Saleable", Criteria.CriteriaInfo.Saleable)

                        'Order By 
                        selectStatment &= " ORDER BY Lokasi ASC"


                        ' The ORDER BY appended just above comes after all WHERE conditions, as
                        ' SQL requires. Filtered SqlClient results are therefore sorted by Lokasi
                        ' ascending.
                        cm.CommandText = selectStatment

                    Else
                        ' The unfiltered SqlClient query is sorted the same way as the filtered
                        ' one.
                        cm.CommandText = "SELECT * FROM MST_VIEW_PROPERTI ORDER BY Lokasi ASC"
                    End If

                    ' The provider reader is wrapped in CSLA's SafeDataReader, which returns
                    ' default values instead of DBNull. Each row then becomes one PropertiInfo
                    ' built from the reader's current position.
                    Using dr As New SafeDataReader(cm.ExecuteReader)
                        ' ReadOnlyListBase rejects Add while IsReadOnly is True. The list is
                        ' unlocked only around this loop and locked again before the reader
                        ' closes, so callers always receive a locked list.
                        Me.IsReadOnly = False
                        While dr.Read

                            Dim pro As PropertiInfo
                            pro = New PropertiInfo(dr)
                            Me.Add(pro)

                        End While
                        Me.IsReadOnly = True
                    End Using
                End Using
            End Using
        Else
            ' Repeats the SqlClient logic with OleDbConnection and OleDbCommand against
            ' QRY_TBL_PROPERTI. Unlike that branch, neither the filtered nor the unfiltered text
            ' here has an ORDER BY, so rows arrive in whatever order the source returns them.
            Using cn As New System.Data.OleDb.OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As System.Data.OleDb.OleDbCommand = cn.CreateCommand()
                    cm.CommandType = CommandType.Text
                    ' OleDb binds text-command parameters by position rather than by name. This
                    ' works here because each parameter is added immediately after its own clause,
                    ' keeping parameter order equal to placeholder order. Any new filter must keep
                    ' that pairing.
                    Dim IsFirstAnd As Boolean = False

                    If Not Criteria.CriteriaInfo Is Nothing Then

                        Dim selectStatment As String
                        selectStatment = "SELECT * FROM QRY_TBL_PROPERTI "

                        ' Pencarian per Daerah
                        If Not Criteria.CriteriaInfo.IdDaerah = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idDaerah=@idDaerah"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " idDaerah=@idDaerah"
                            End If
                            cm.Parameters.AddWithValue("@IdDaerah", Criteria.CriteriaInfo.IdDaerah)
                        End If

                        ' Pencarian per Transaksi
                        If Not Criteria.CriteriaInfo.IdTransaksi = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idtransaksi=@idtransaksi"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idtransaksi=@idtransaksi"
                            End If
                            cm.Parameters.AddWithValue("@IdTransaksi", Criteria.CriteriaInfo.IdTransaksi)
                        End If

                        ' Pencarian per Hadap
                        If Not Criteria.CriteriaInfo.IdHadap = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idHadap=@idHadap"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idHadap=@idHadap"
                            End If
                            cm.Parameters.AddWithValue("@IdHadap", Criteria.CriteriaInfo.IdHadap)
                        End If

                        ' Pencarian Per Sertifikat

                        If Not Criteria.CriteriaInfo.IdSertifikat = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idSertifikat=@idSertifikat"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idSertifikat=@idSertifikat"
                            End If
                            cm.Parameters.AddWithValue("@IdSertifikat", Criteria.CriteriaInfo.IdSertifikat)
                        End If

                        ' Pencarian per KONTAK

                        If Not Criteria.CriteriaInfo.IdKontak = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idKontak=@idKontak"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idKontak=@idKontak"
                            End If
                            cm.Parameters.AddWithValue("@IdKontak", Criteria.CriteriaInfo.IdKontak)
                        End If

                        ' Pencarian per Status
                        If Not Criteria.CriteriaInfo.IdStatus = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idStatus=@idStatus"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idStatus=@idStatus"
                            End If
                            cm.Parameters.AddWithValue("@IdStatus", Criteria.CriteriaInfo.IdStatus)
                        End If

                        ' Pencarian per Tipe
                        If Not Criteria.CriteriaInfo.IdTipe = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idTipe=@idtipe"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idTipe=@idTipe"
                            End If
                            cm.Parameters.AddWithValue("@IdTipe", Criteria.CriteriaInfo.IdTipe)
                        End If

                        ' Pencarian per Idlistrik

                        If Not Criteria.CriteriaInfo.IdListrik = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where idlistrik=@idlistrik"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and idListrik=@idListrik"
                            End If
                            cm.Parameters.AddWithValue("@IdListrik", Criteria.CriteriaInfo.IdListrik)
                        End If

                        ' Pencarian per Lokasi

                        If Not Criteria.CriteriaInfo.Lokasi = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where lokasi like @lokasi"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and lokasi like @lokasi"
                            End If
                            ' As in the SqlClient branch, the value is wrapped in % so the
                            ' location matches on any substring.
                            cm.Parameters.AddWithValue("@lokasi", "%" & Criteria.CriteriaInfo.Lokasi & "%")
                        End If

                        ' Pencarian per Harga

                        If Criteria.CriteriaInfo.HargaPencarian = String.Empty Then

                            If Not Criteria.CriteriaInfo.Harga = String.Empty And Not Criteria.CriteriaInfo.HargaAntara = String.Empty Then
                                If Not IsFirstAnd Then
                                    selectStatment &= " Where harga between @harga and @hargaAntara"
                                    IsFirstAnd = True
                                Else
                                    selectStatment &= " and harga between @harga and @hargaAntara"
                                End If
                                cm.Parameters.AddWithValue("@harga", Criteria.CriteriaInfo.Harga)
                                cm.Parameters.AddWithValue("@HargaAntara", Criteria.CriteriaInfo.HargaAntara)
                            ElseIf Not Criteria.CriteriaInfo.Harga = String.Empty Then
                                If Not IsFirstAnd Then
                                    selectStatment &= " Where harga=@harga"
                                    IsFirstAnd = True
                                Else
                                    selectStatment &= " and harga=@harga"
                                End If
                                cm.Parameters.AddWithValue("@harga", Criteria.CriteriaInfo.Harga)
                            End If
                        Else
                            ' Applies the same range lookup as the SqlClient branch, with HargaMin
                            ' added before HargaMax to match the placeholder order of BETWEEN.
                            Dim objHP As [Lib].HargaPencarian = [Lib].HargaPencarian.GetHargaPencarian(Criteria.CriteriaInfo.HargaPencarian)
                            If Not IsFirstAnd Then
                                selectStatment &= " Where harga between @harga and @hargaAntara"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and harga between @harga and @hargaAntara"
                            End If
                            cm.Parameters.AddWithValue("@harga", objHP.HargaMin)
                            cm.Parameters.AddWithValue("@HargaAntara", objHP.HargaMax)
                        End If

                        ' Pencarian per LT
                        If Not Criteria.CriteriaInfo.LT = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where LT=@LT"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and LT=@LT"
                            End If
                            cm.Parameters.AddWithValue("@LT", Criteria.CriteriaInfo.LT)
                        End If

                        ' Pencarian per LB
                        If Not Criteria.CriteriaInfo.LB = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where Lb=@Lb"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and Lb=@Lb"
                            End If
                            cm.Parameters.AddWithValue("@Lb", Criteria.CriteriaInfo.LB)
                        End If

                        ' Pencarian per TLP
                        If Not Criteria.CriteriaInfo.TLP = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where TLP=@TLP"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and TLP=@TLP"
                            End If
                            cm.Parameters.AddWithValue("@TLP", Criteria.CriteriaInfo.TLP)
                        End If

                        ' Pencarian per KT
                        If Not Criteria.CriteriaInfo.KT = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where KT=@KT"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and KT=@KT"
                            End If
                            cm.Parameters.AddWithValue("@KT", Criteria.CriteriaInfo.KT)
                        End If

                        ' Pencarian per KM
                        If Not Criteria.CriteriaInfo.KM = String.Empty Then
                            If Not IsFirstAnd Then
                                selectStatment &= " Where KM=@KM"
                                IsFirstAnd = True
                            Else
                                selectStatment &= " and KM=@KM"
                            End If
                            cm.Parameters.AddWithValue("@KM", Criteria.CriteriaInfo.KM)
                        End If

                        If Not IsFirstAnd Then
                            selectStatment &= " Where Saleable=@Saleable"
                            IsFirstAnd = True
                        Else
                            selectStatment &= " and Saleable=@Saleable"
                        End If
                        ' The Saleable value is appended last, after all optional filters, so it
                        ' is always the final positional parameter in this branch.
                        cm.Parameters.AddWithValue("@Saleable", Criteria.CriteriaInfo.Saleable)

                        cm.CommandText = selectStatment

                    Else
                        ' Returns every row of QRY_TBL_PROPERTI regardless of Saleable, with no
                        ' sorting.
                        cm.CommandText = "SELECT * FROM QRY_TBL_PROPERTI"
                    End If

                    Using dr As New SafeDataReader(cm.ExecuteReader)
                        Me.IsReadOnly = False
                        While dr.Read

                            Dim pro As PropertiInfo
                            pro = New PropertiInfo(dr)
                            Me.Add(pro)

                        End While
                        ' The list is locked again right after loading, as in the SqlClient
                        ' branch.
                        Me.IsReadOnly = True
                    End Using
                End Using
            End Using

        End If
        ' Change notifications are switched back on only after either branch has finished loading,
        ' so the load itself raises no ListChanged event per row.
        Me.RaiseListChangedEvents = True
    End Sub

#End Region

End Class
