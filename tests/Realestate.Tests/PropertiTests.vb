Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports Scr = Velberex.Realestate.Win.UI

' Listings through the search, detail and data screens; lookups and saves through the Lib where the
' screen's step ends in a message box.
Public Class PropertiTests

    ''' <summary>
    ''' Ten hex characters of a fresh GUID ("N" format drops the dashes) tag each test's rows, so
    ''' searches by location or name pick out the rows this test made.
    ''' </summary>
    Friend Shared Function NewTag() As String
        Return Guid.NewGuid.ToString("N").Substring(0, 10)
    End Function

    ''' <summary>Own lookup rows and a listing using them, saved as Properti.TambahData saves it.</summary>
    Friend Shared Function NewListing(ByVal tag As String, Optional ByVal harga As Long = 750000000, Optional ByVal saleable As Boolean = False) As Properti
        ' Each lookup row gets the tag behind its own letter and is saved before the listing,
        ' because the listing takes their generated Ids; the contact likewise needs its group's Id
        ' first.
        Dim d = Daerah.NewDaerah() : d.Daerah = "D" & tag : d.Save()
        Dim t = Tipe.NewTipe() : t.Tipe = "T" & tag : t.Save()
        Dim tr = Transaksi.NewTransaksi() : tr.Transaksi = "J" & tag : tr.Save()
        Dim h = Hadap.NewHadap() : h.Hadap = "H" & tag : h.Save()
        Dim s = Status.NewStatus() : s.Status = "S" & tag : s.Save()
        Dim se = Sertifikat.NewSertifikat() : se.Sertifikat = "C" & tag : se.Save()
        Dim l = Listrik.NewListrik() : l.Listrik = "L" & tag : l.Save()
        Dim g = Kelompok.NewKelompok() : g.Kelompok = "G" & tag : g.Save()
        Dim k = Kontak.NewKontak() : k.Nama = "K" & tag : k.IdKelompok = g.Id : k.Save()
        Dim p = Properti.NewProperti()
        ' The location is "Jl. " plus the tag, so Search(tag) and criteria with Lokasi = tag find
        ' it, and also listings made with the tag plus a suffix, as the delete test's two rows
        ' show.
        p.Lokasi = "Jl. " & tag : p.IdDaerah = d.Id : p.IdTipe = t.Id : p.IdTransaksi = tr.Id : p.Harga = harga
        ' These fixed sizes and counts are what the export row check (",120,90,") and the
        ' all-fields filter in SearchFiltersNarrowTheListings expect.
        p.IdSertifikat = se.Id : p.LT = 120 : p.LB = 90 : p.TLP = 1 : p.KT = 3 : p.KM = 2 : p.IdListrik = l.Id
        p.IdHadap = h.Id : p.IdStatus = s.Id : p.IdKontak = k.Id : p.Gambar = tag & ".png" : p.Deskripsi = "Rumah"
        p.CreatedOn = Now() : p.LastUpdate = Now() : p.Saleable = saleable
        ' Saving fills p.Id, which the tests then use to fetch, open and delete the listing.
        p.Save()
        Return p
    End Function

    ''' <summary>
    ''' The folder is made first because Bitmap.Save fails when the target directory is missing; a
    ''' small 30×20 PNG is enough for the picture boxes to load an Image.
    ''' </summary>
    Friend Shared Sub NewPicture(ByVal file As String)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using b As New Drawing.Bitmap(30, 20)
            b.Save(file, Drawing.Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>
    ''' Returns Object so callers can use late-bound members such as Text, Items or GetError on any
    ''' named control.
    ''' </summary>
    Private Shared Function Part(ByVal owner As Object, ByVal name As String) As Object
        Return Ui.Control(owner, name)
    End Function

    ''' <summary>
    ''' The search screen is put on a shown form so its load code fills the combo boxes; then the
    ''' tag goes into the location box and the show step fills grdProperti.
    ''' </summary>
    Private Shared Function Search(ByVal tag As String) As Scr.PropertiSearch
        Dim s As New Scr.PropertiSearch(1)
        Dim f As New Form
        f.Controls.Add(s)
        f.Show()
        Part(s, "txtLokasi").Text = tag
        Ui.Invoke(s, "tipTampilkanData_Click", Nothing, EventArgs.Empty)
        Return s
    End Function

    <Fact>
    Public Sub SearchScreenFillsItsListsAndShowsTheMatchingListingInNamedColumns()
        Dim tag = NewTag(), p = NewListing(tag), other = NewListing(tag & "b")
        Dim band = HargaPencarian.NewHargaPencarian()
        ' The band brackets p's price by one on each side, so 750000000 lies between 749999999 and
        ' 750000001.
        band.Keterangan = "B" & tag : band.HargaMin = p.Harga - 1 : band.HargaMax = p.Harga + 1 : band.Save()
        Dim s = Search(tag)
        For Each name In {"cboDaerah", "cboTipe", "cboTransaksi", "cboSertifikat", "cboHadap", "cboStatus", "cboKontak", "cboListrik", "cboHargaPencarian"}
            Assert.NotEmpty(Ui.Control(s, name).Items)
        Next
        ' The list's first region, on the loaded screen and again after Reset, narrows to p alone.
        Dim daerah As ComboBox = Part(s, "cboDaerah"), first As DaerahInfo = daerah.Items(0)
        Dim grid As DataGridView = Part(s, "grdProperti")
        ' p moves to the region listed first, so choosing index 0 keeps p and drops any listing in
        ' another region.
        Dim moved = Properti.GetProperti(p.Id) : moved.IdDaerah = first.Id : moved.Save()
        For Each afterReset In {False, True}
            ' Reset clears the location box too, so the tag is typed again before the second pass.
            If afterReset Then Ui.Invoke(s, "tipReset_Click", Nothing, EventArgs.Empty) : Part(s, "txtLokasi").Text = tag
            daerah.SelectedIndex = 0
            Ui.Invoke(s, "tipTampilkanData_Click", Nothing, EventArgs.Empty)
            Assert.Equal(first.Daerah, daerah.Text)
            ' Single fails unless the grid shows exactly one row.
            Assert.Equal(p.Lokasi, grid.Rows.Cast(Of DataGridViewRow).Single.Cells("Lokasi").Value)
        Next
        ' Reset after another region empties the box too, rather than going back to the first.
        daerah.SelectedIndex = daerah.Items.Count - 1
        Ui.Invoke(s, "tipReset_Click", Nothing, EventArgs.Empty) : Part(s, "txtLokasi").Text = tag
        Assert.Equal("", daerah.Text)
        ' The band is found by its Keterangan because its Id is generated; SelectedValue takes
        ' that Id.
        Part(s, "cboHargaPencarian").SelectedValue = HargaPencarianList.GetHargaPencarianList().Cast(Of HargaPencarianInfo).First(Function(i) i.Keterangan = band.Keterangan).Id
        Part(s, "cboKontak").SelectedValue = CLng(p.IdKontak)
        Ui.Invoke(s, "tipTampilkanData_Click", Nothing, EventArgs.Empty)
        ' The band and the contact together still leave p as the only row.
        Assert.Equal(1, grid.RowCount)
        Assert.Equal(p.Lokasi, grid.Rows(0).Cells("Lokasi").Value)
        Assert.Equal("K" & tag, grid.Rows(0).Cells("Kontak").Value)
        Assert.Equal("Luas Tanah", grid.Columns("LT").HeaderText)
        Assert.False(grid.Columns("Id").Visible Or grid.Columns("IdKontak").Visible Or grid.Columns("Gambar").Visible)
        ' A typed price clears the chosen band.
        Part(s, "txtHarga").Text = "5"
        Assert.Equal("", Part(s, "cboHargaPencarian").Text)
    End Sub

    <Fact>
    Public Sub ExportHandsTitleHeadersAndRowsToTheExcelStandIn()
        Dim tag = NewTag(), p = NewListing(tag)
        ' The export writes RealEstate.csv in the temp folder; as checked here, row 0 holds the
        ' title, row 2 the headers and row 4 the first listing.
        Ui.Invoke(Search(tag), "tipExcel_Click", Nothing, EventArgs.Empty)
        Dim csv = File.ReadAllLines(Path.Combine(Path.GetTempPath, "RealEstate.csv"))
        Assert.StartsWith("Realestate,", csv(0))
        Assert.StartsWith("Lokasi,Harga,Luas Tanah,", csv(2))
        ' With the default price the data row starts "Jl. <tag>,750000000,120,90,".
        Assert.StartsWith(p.Lokasi & "," & p.Harga & ",120,90,", csv(4))
    End Sub

    <Fact>
    Public Sub AddedListingIsStoredWithItsPictureCopiedToImgAndIsFound()
        Dim tag = NewTag(), p = NewListing(tag)
        ' The picked file sits in a temp folder named after the tag and carries the listing's
        ' Gambar name, which is the name AddImage stores it under in img.
        Dim picked = Path.Combine(Path.GetTempPath, tag, p.Gambar)
        NewPicture(picked)
        ' xunit shadow-copies the UI assembly, so AddImage would make img beside that copy.
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "img"))
        Dim detail As New Scr.Properti(1L)
        Part(detail, "opDlgGambar").FileName = picked
        Part(detail, "txtGambar").Text = p.Gambar
        Ui.Invoke(detail, "AddImage")
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "img", p.Gambar)))
        ' The listing saved by NewListing is found by its tag, so the search sees exactly that
        ' one.
        Assert.Equal(1, Part(Search(tag), "grdProperti").RowCount)
        ' An add that the database refuses leaves the screen in add mode.
        Using conn As New System.Data.SqlClient.SqlConnection(Database.connRealEstate6()), cmd = conn.CreateCommand()
            conn.Open()
            ' The trigger's name and its condition both carry the tag, so it refuses only the
            ' insert whose location is "R" plus the tag and lets other tests' inserts through.
            cmd.CommandText = "CREATE TRIGGER refuse" & tag & " BEFORE INSERT ON MST_TBL_PROPERTI WHEN NEW.Lokasi = 'R" & tag & "' BEGIN SELECT RAISE(ABORT, 'refused'); END"
            cmd.ExecuteNonQuery()
        End Using
        Dim f As New Form
        f.Controls.Add(detail)
        f.Show()
        ' Every numeric box gets "1" so the screen's checks pass and the add reaches the database.
        For Each box In {"txtHarga", "txtLuasTanah", "txtLuasBangunan", "txtTelepon", "txtKamarTidur", "txtKamarMandi"}
            Part(detail, box).Text = "1"
        Next
        Part(detail, "txtLokasi").Text = "R" & tag : Part(detail, "txtDeskripsi").Text = "Rumah"
        ' Ui.Boxes returns the texts of the message boxes the step raises; there must be exactly
        ' one, and it holds the error from TambahData.
        Assert.StartsWith("Error in Method TambahData: ", Ui.Boxes(Sub() Ui.Invoke(detail, "tipTambah_Click", Nothing, EventArgs.Empty)).Single)
        ' Add mode means Tambah is shown and Simpan is hidden.
        Assert.True(Part(detail, "tipTambah").Visible And Not Part(detail, "tipSimpan").Visible)
    End Sub

    <Fact>
    Public Sub OpenedListingShowsItsValuesAndSavingKeepsItsPicture()
        Dim tag = NewTag(), p = NewListing(tag)
        ' A fixed creation date is stored, and made keeps the value as read back, so the later
        ' Simpan check compares stored values.
        p.CreatedOn = CStr(#1/1/2020#) : p.Save()
        Dim made = Properti.GetProperti(p.Id).CreatedOn
        Dim stored = Path.Combine(Application.StartupPath, "img", p.Gambar)
        ' The picture is written where the screen looks for it, so the opened listing shows an
        ' image and its show-picture button is enabled.
        NewPicture(stored)
        Dim detail As New Scr.Properti(p.Id, 1L)
        Dim f As New Form
        f.Controls.Add(detail)
        f.Show()
        Assert.Equal(p.Lokasi, Part(detail, "txtLokasi").Text)
        Assert.Equal(CLng(p.IdDaerah), CLng(Part(detail, "cboDaerah").SelectedValue))
        Assert.Equal(CLng(p.IdKontak), CLng(Part(detail, "cboKontak").SelectedValue))
        Assert.Equal(CLng(p.IdListrik), CLng(Part(detail, "cboListrik").SelectedValue))
        Assert.Equal(p.Harga.ToString, Part(detail, "txtHarga").Text)
        Assert.NotNull(Part(detail, "picProperti").Image)
        Assert.True(Part(detail, "tipTampilkanGambar").Enabled)
        ' Simpan saves a clone, then AddImage with the dialog still on the stored picture.
        Dim edited = Properti.GetProperti(p.Id).Clone
        edited.Harga = 800000000
        edited.Save(True)
        ' The stored file must survive being copied onto its own path.
        Ui.Invoke(detail, "AddImage")
        Assert.True(File.Exists(stored))
        Assert.Equal(800000000L, Properti.GetProperti(p.Id).Harga)
        ' Simpan on the screen keeps the listing's creation date.
        Ui.Boxes(Sub() Ui.Invoke(detail, "tipSimpan_Click", Nothing, EventArgs.Empty))
        Assert.Equal(made, Properti.GetProperti(p.Id).CreatedOn)
        ' Fetched by all its values, with its dates set to whole days.
        Dim dated = Properti.GetProperti(p.Id) : dated.CreatedOn = "2024-01-01" : dated.LastUpdate = "2024-01-02" : dated.Save()
        Dim c = Properti.CriteriaInfo.NewCriteriaInfo
        ' Each named property is copied by late-bound Get and Let, so the criteria equal the
        ' listing on every listed field; the two dates are set separately as SmartDate values.
        For Each name As String In {"IdDaerah", "IdTransaksi", "IdHadap", "IdSertifikat", "IdKontak", "IdStatus", "Lokasi", "Harga", "LT", "LB", "TLP", "KT", "KM", "Gambar", "Deskripsi", "Saleable"}
            CallByName(c, name, CallType.Let, CallByName(dated, name, CallType.Get))
        Next
        c.CreatedOn = New Csla.SmartDate(#1/1/2024#) : c.LastUpdate = New Csla.SmartDate(#1/2/2024#)
        Assert.Equal(p.Id, Properti.GetProperti(c).Id)
    End Sub

    <Fact>
    Public Sub DeletedListingIsGoneWhenTheSearchListsAgainFromItsLastRow()
        ' Both locations contain the tag, so Search(tag) lists the two listings.
        Dim tag = NewTag(), p = NewListing(tag & "a"), other = NewListing(tag & "b")
        Dim s = Search(tag), grid As DataGridView = Part(s, "grdProperti")
        Assert.Equal(2, grid.RowCount)
        Assert.True(Properti.Exists(p.Id))
        Properti.DeleteProperti(p.Id)
        Assert.False(Properti.Exists(p.Id))
        ' The relisting helper's returned collection must be empty, and the grid must keep only
        ' the other listing.
        Assert.Empty(Ui.RelistFromLastRow(grid, Sub() Ui.Invoke(s, "tipTampilkanData_Click", Nothing, EventArgs.Empty)))
        Assert.Equal(other.Lokasi, grid.Rows.Cast(Of DataGridViewRow).Single.Cells("Lokasi").Value)
        Assert.False(grid.Columns("Id").Visible Or grid.Columns("Gambar").Visible)
    End Sub

    <Fact>
    Public Sub SearchFiltersNarrowTheListings()
        ' a costs 100 and is not saleable; b costs 300 and is saleable.
        Dim tag = NewTag(), a = NewListing(tag & "a", 100), b = NewListing(tag & "b", 300, True)
        Dim band = HargaPencarian.NewHargaPencarian()
        band.Keterangan = "B" & tag : band.HargaMin = 50 : band.HargaMax = 150 : band.Save()
        ' Each count starts from fresh criteria limited to the tag's location, applies one change
        ' and returns how many listings match.
        Dim count = Function(change As Action(Of PropertiList.CriteriaInfo)) As Integer
                        Dim c = PropertiList.CriteriaInfo.NewCriteriaInfo
                        c.Lokasi = tag
                        change(c)
                        Return PropertiList.GetPropertiList(c).Count
                    End Function
        Assert.Equal(1, count(Sub(c) c.Saleable = False))
        Assert.Equal(1, count(Sub(c) c.Saleable = True))
        Assert.Equal(0, count(Sub(c) c.IdDaerah = b.IdDaerah))
        ' An exact price of 100 finds a, while 101 finds nothing.
        Assert.Equal(1, count(Sub(c) c.Harga = "100"))
        Assert.Equal(0, count(Sub(c) c.Harga = "101"))
        Assert.Equal(1, count(Sub(c)
                                  ' With Saleable set, only b can match, so the range from 100 to
                                  ' 300 includes b's price of 300.
                                  c.Harga = "100" : c.HargaAntara = "300" : c.Saleable = True
                              End Sub))
        Assert.Equal(1, count(Sub(c)
                                  ' This counts one although no listing here costs 999, so the
                                  ' typed price does not exclude a once the band from 50 to 150 is
                                  ' set.
                                  c.Harga = "999" : c.HargaPencarian = HargaPencarianList.GetHargaPencarianList().Cast(Of HargaPencarianInfo).First(Function(i) i.Keterangan = band.Keterangan).Id
                              End Sub))
        ' Both listings have KT 3, so 4 finds none.
        Assert.Equal(0, count(Sub(c) c.KT = "4"))
        ' All of a's lookup Ids and sizes together still find a.
        Assert.Equal(1, count(Sub(c)
                                  c.LT = "120" : c.LB = "90" : c.KM = "2" : c.TLP = "1" : c.IdKontak = a.IdKontak : c.IdStatus = a.IdStatus
                                  c.IdDaerah = a.IdDaerah : c.IdTipe = a.IdTipe : c.IdTransaksi = a.IdTransaksi : c.IdHadap = a.IdHadap
                                  c.IdSertifikat = a.IdSertifikat : c.IdListrik = a.IdListrik
                              End Sub))
    End Sub

    <Fact>
    Public Sub EmptyOrNonNumericFieldsBlockTheAdd()
        Dim tag = NewTag()
        Dim detail As New Scr.Properti(1L)
        Part(detail, "txtLokasi").Text = "Jl. " & tag
        ' A non-numeric price, with the other boxes left empty, must stop the add.
        Part(detail, "txtHarga").Text = "murah"
        Ui.Invoke(detail, "tipTambah_Click", Nothing, EventArgs.Empty)
        ' objCancel is the screen's cancel flag, and it is set when validation fails.
        Assert.True(CType(Ui.Field(detail, "objCancel"), System.ComponentModel.CancelEventArgs).Cancel)
        ' The location is filled, so its box has no error, while the price, the empty land area
        ' and the picture button each get one.
        Assert.Equal("", Part(detail, "errProperti").GetError(Part(detail, "txtLokasi")))
        Assert.NotEqual("", Part(detail, "errProperti").GetError(Part(detail, "txtHarga")))
        Assert.NotEqual("", Part(detail, "errProperti").GetError(Part(detail, "txtLuasTanah")))
        Assert.NotEqual("", Part(detail, "errProperti").GetError(Part(detail, "btnGambar")))
        Dim c = PropertiList.CriteriaInfo.NewCriteriaInfo
        c.Lokasi = tag
        ' No listing with the tag was saved.
        Assert.Empty(PropertiList.GetPropertiList(c))
    End Sub

End Class
