Imports System.Windows.Forms
Imports Screens = Velberex.Realestate.Win.UI

' The configuration lookups: each screen as the Konfigurasi toolbar opens it (its Load lists the
' table), then the Lib calls its Tambah, double-click, Simpan and Hapus make (they end in a MsgBox).
Public Class LookupTests

    ''' <summary>
    ''' Unique appends the first 8 hex digits of a new GUID. For example, "Ruko" becomes a
    ''' 13-character name: 4 letters, a space and 8 digits. Names from separate tests and runs
    ''' therefore do not trip the duplicate-name rule.
    ''' </summary>
    Private Shared Function Unique(ByVal prefix As String) As String
        Return prefix & " " & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ''' <summary>
    ''' A new ResourceManager is built on each call, pointed at the UI assembly's resource table.
    ''' The named message is returned so expected errors match what the screens set.
    ''' </summary>
    Private Shared Function Res(ByVal name As String) As String
        Return New Resources.ResourceManager("Velberex.Realestate.Win.UI.Resources", GetType(Screens.Konfigurasi).Assembly).GetString(name)
    End Function

    ''' <summary>Shows Konfigurasi in a form and clicks one of its toolbar buttons.</summary>
    Private Shared Function Open(ByVal button As String) As Control
        ' Each call creates and shows its own host form, which the caller must dispose through
        ' FindForm.
        Dim form As New Form
        Dim konfigurasi As New Screens.Konfigurasi
        form.Controls.Add(konfigurasi)
        form.Show()
        ' The toolbar handler named button & "_Click" is invoked directly with a null sender, as
        ' if the button were clicked.
        Ui.Invoke(konfigurasi, button & "_Click", Nothing, EventArgs.Empty)
        ' The chosen screen is taken as the first control in pnlContent, so the handler must have
        ' placed it there at index 0.
        Return Ui.Control(konfigurasi, "pnlContent").Controls(0)
    End Function

    ''' <summary>The Id the screen's grid lists for a name (read as its double-click reads it).</summary>
    Private Shared Function ListedId(ByVal screen As Control, ByVal lookup As String, ByVal column As String, ByVal name As String) As Object
        ' The grid is found as "grd" & lookup, so lookup must match the screen's grid suffix.
        Dim grid As DataGridView = Ui.Control(screen, "grd" & lookup)
        Dim id As Object = Nothing
        Assert.False(grid.Columns("Id").Visible)
        ' Every row is scanned without stopping, so if two rows held the name, the last one's Id
        ' would win. The = comparison is late bound on the cell's Object value.
        For Each row As DataGridViewRow In grid.Rows
            If row.Cells(column).Value = name Then id = row.Cells("Id").Value
        Next
        ' A name not listed leaves id as Nothing and fails here instead of later in a cast to
        ' Long.
        Assert.NotNull(id)
        Return id
    End Function

    ''' <summary>
    ''' Deletes a listed row, then lists again from the last row, as after opening that row: one row
    ''' less and no message box.
    ''' </summary>
    Private Shared Sub DeletedAndRelisted(ByVal screen As Control, ByVal lookup As String, ByVal delete As Action)
        ' delete runs first so the relisting sees one row fewer. The grid is found by the same
        ' "grd" & lookup name that ListedId uses.
        delete()
        Assert.Empty(Ui.RelistFromLastRow(Ui.Control(screen, "grd" & lookup), Sub() Ui.Invoke(screen, "TampilkanData")))
        ' Disposing the host form reached through FindForm also disposes the screen opened by
        ' Open.
        screen.FindForm.Dispose()
    End Sub

    ''' <summary>
    ''' A lookup whose screen, and whose name property, is called name: saved new beside another,
    ''' listed by its screen, renamed and saved as Simpan does, not in use, deleted and listed again.
    ''' </summary>
    Private Shared Sub ListedEditedAndDeleted(ByVal name As String, ByVal added As Object, ByVal another As Object, ByVal fetch As Func(Of Long, Object), ByVal delete As Action(Of Long))
        ' name must be a writable property on the lookup type and also the suffix of its toolbar
        ' button ("tip" & name) and grid ("grd" & name).
        CallByName(added, name, CallType.Let, Unique(name))
        ' Save's return value is not kept, so added stays the object it was. Later calls read its
        ' name back and reach the shared UseOnProperty and Exists through it by late binding.
        added.Save()
        CallByName(another, name, CallType.Let, Unique(name))
        another.Save()
        Dim screen As Control = Open("tip" & name)
        ' id comes from the screen's grid, found by the name just saved, so the test exercises the
        ' listing and not only the saved object.
        Dim id As Long = ListedId(screen, name, name, CallByName(added, name, CallType.Get))
        Dim edited As Object = fetch(id)
        ' " baru" is appended, so "Daerah 1a2b3c4d" becomes "Daerah 1a2b3c4d baru". The clone is
        ' saved, and a fresh fetch by id must return the new name.
        CallByName(edited, name, CallType.Let, CallByName(edited, name, CallType.Get) & " baru")
        edited.Clone.Save()
        Assert.Equal(CallByName(edited, name, CallType.Get), CallByName(fetch(id), name, CallType.Get))
        ' No property references the new entry, so it must not be reported in use before deletion.
        Assert.False(added.UseOnProperty(CInt(id)))
        DeletedAndRelisted(screen, name, Sub() delete(id))
        Assert.False(added.Exists(id))
    End Sub

    <Fact>
    Public Sub DaerahIsListedEditedAndDeleted()
        Dim another As Daerah = Daerah.NewDaerah()
        ' another is created here but named and saved inside ListedEditedAndDeleted, so its Daerah
        ' is set before the criteria below read it.
        ListedEditedAndDeleted("Daerah", Daerah.NewDaerah(), another, Function(id) Daerah.GetDaerah(id), Sub(id) Daerah.DeleteDaerah(id))
        Dim c = DaerahList.CriteriaInfo.NewCriteriaInfo : c.Daerah = another.Daerah
        Dim listed As DaerahList = DaerahList.GetDaerahList(c)
        ' Contains is passed the upper-cased name and must be True, while the single entry keeps
        ' the name as saved. Matching thus ignores case, but the stored value keeps its case.
        Assert.True(listed.Contains(UCase(another.Daerah)))
        Assert.Equal(another.Daerah, listed.Single.Daerah)
        c.Daerah = Unique("Daerah")
        ' A fresh unique name matches nothing, so the filtered list must be empty.
        Assert.Empty(DaerahList.GetDaerahList(c))
    End Sub

    <Fact>
    Public Sub TipeIsListedEditedAndDeleted()
        ' Tipe runs the same steps as ListedEditedAndDeleted written out with typed variables, and
        ' also checks the renamed entry in the full TipeList.
        Dim added As Tipe = Tipe.NewTipe()
        added.Tipe = Unique("Ruko")
        added.Save()
        Dim another As Tipe = Tipe.NewTipe()
        another.Tipe = Unique("Ruko")
        another.Save()
        Dim screen As Control = Open("tipTipe")
        Dim id As Long = ListedId(screen, "Tipe", "Tipe", added.Tipe)
        Dim edited As Tipe = Tipe.GetTipe(id)
        edited.Tipe &= " baru"
        edited.Clone.Save()
        ' The renamed value is looked up in the full list, showing that the clone's save reached
        ' storage.
        Assert.True(TipeList.GetTipeList().Contains(edited.Tipe))
        ' Fetched and listed by name; Contains ignores case and leaves the names as they are.
        Dim c = Tipe.CriteriaInfo.NewCriteriaInfo, lc = TipeList.CriteriaInfo.NewCriteriaInfo
        c.Tipe = another.Tipe : lc.Tipe = another.Tipe
        Assert.Equal(another.Id, Tipe.GetTipe(c).Id)
        Dim list As TipeList = TipeList.GetTipeList(lc)
        ' The one-element array shows the name filter returns another and leaves out the renamed
        ' entry.
        Assert.Equal({another.Id}, list.Select(Function(i) i.Id))
        Assert.True(list.Contains(UCase(another.Tipe)))
        Assert.Equal(another.Tipe, list.Single.Tipe)
        ' No property references the entry, so it is expected not to be in use before deletion.
        Assert.False(Tipe.UseOnProperty(id))
        DeletedAndRelisted(screen, "Tipe", Sub() Tipe.DeleteTipe(id))
        Assert.False(Tipe.Exists(id))
    End Sub

    <Fact>
    Public Sub TransaksiIsListedEditedAndDeleted()
        ' The generic cycle runs first. A separate uniquely named entry then checks single fetch
        ' and filtered listing, unaffected by what the cycle saved or deleted.
        ListedEditedAndDeleted("Transaksi", Transaksi.NewTransaksi(), Transaksi.NewTransaksi(), Function(id) Transaksi.GetTransaksi(id), Sub(id) Transaksi.DeleteTransaksi(id))
        ' Fetched and listed by name; Contains ignores case and leaves the names as they are.
        Dim t As Transaksi = Transaksi.NewTransaksi() : t.Transaksi = Unique("Jual") : t.Save()
        Dim c = Transaksi.CriteriaInfo.NewCriteriaInfo, lc = TransaksiList.CriteriaInfo.NewCriteriaInfo
        c.Transaksi = t.Transaksi : lc.Transaksi = t.Transaksi
        Assert.Equal(t.Id, Transaksi.GetTransaksi(c).Id)
        Dim list As TransaksiList = TransaksiList.GetTransaksiList(lc)
        Assert.Equal({t.Id}, list.Select(Function(i) i.Id))
        Assert.True(list.Contains(UCase(t.Transaksi)))
        Assert.Equal(t.Transaksi, list.Single.Transaksi)
    End Sub

    <Fact>
    Public Sub HadapIsListedEditedAndDeleted()
        ' Tampilkan Data lists an entry saved after the screen opened; another screen disposes it.
        Dim screen As Control = Open("tipHadap")
        Dim grid As DataGridView = Ui.Control(screen, "grdHadap")
        ' The entry is saved after the screen has loaded, so it can appear only if Tampilkan Data
        ' lists again.
        Dim saved As Hadap = Hadap.NewHadap() : saved.Hadap = Unique("Hadap") : saved.Save()
        ' PerformClick raises the button's Click event and reaches the same handler a user's click
        ' would.
        Ui.Control(screen, "tipTampilkanData").PerformClick()
        Assert.Contains(saved.Hadap, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Hadap").Value)))
        Dim form As Form = screen.FindForm
        ' screen.Parent.Parent is the Konfigurasi control that owns pnlContent. Switching to
        ' Daerah replaces the Hadap screen, which must then be disposed.
        Ui.Invoke(screen.Parent.Parent, "tipDaerah_Click", Nothing, EventArgs.Empty)
        Assert.True(screen.IsDisposed)
        ' The entry and its host form are cleaned up before the generic cycle opens its own form.
        Hadap.DeleteHadap(saved.Id)
        form.Dispose()
        Dim another As Hadap = Hadap.NewHadap()
        ListedEditedAndDeleted("Hadap", Hadap.NewHadap(), another, Function(id) Hadap.GetHadap(id), Sub(id) Hadap.DeleteHadap(id))
        Dim c = Hadap.CriteriaInfo.NewCriteriaInfo : c.Hadap = another.Hadap
        Assert.Equal(another.Id, Hadap.GetHadap(c).Id)
        Dim lc = HadapList.CriteriaInfo.NewCriteriaInfo : lc.Hadap = another.Hadap
        ' Single also fails if the name filter returns more than the one matching entry.
        Assert.Equal(another.Id, HadapList.GetHadapList(lc).Single.Id)
    End Sub

    <Fact>
    Public Sub StatusIsListedEditedAndDeleted()
        ListedEditedAndDeleted("Status", Status.NewStatus(), Status.NewStatus(), Function(id) Status.GetStatus(id), Sub(id) Status.DeleteStatus(id))
        ' Fetched and listed by name; Contains ignores case and leaves the names as they are.
        Dim s As Status = Status.NewStatus() : s.Status = Unique("Terjual") : s.Save()
        Dim c = Status.CriteriaInfo.NewCriteriaInfo, lc = StatusList.CriteriaInfo.NewCriteriaInfo
        c.Status = s.Status : lc.Status = s.Status
        Assert.Equal(s.Id, Status.GetStatus(c).Id)
        Dim list As StatusList = StatusList.GetStatusList(lc)
        Assert.Equal({s.Id}, list.Select(Function(i) i.Id))
        Assert.True(list.Contains(UCase(s.Status)))
        Assert.Equal(s.Status, list.Single.Status)
    End Sub

    <Fact>
    Public Sub SertifikatIsListedEditedAndDeleted()
        ListedEditedAndDeleted("Sertifikat", Sertifikat.NewSertifikat(), Sertifikat.NewSertifikat(), Function(id) Sertifikat.GetSertifikat(id), Sub(id) Sertifikat.DeleteSertifikat(id))
        ' Fetched and listed by name.
        Dim se As Sertifikat = Sertifikat.NewSertifikat() : se.Sertifikat = Unique("SHM") : se.Save()
        Dim c = Sertifikat.CriteriaInfo.NewCriteriaInfo, lc = SertifikatList.CriteriaInfo.NewCriteriaInfo
        c.Sertifikat = se.Sertifikat : lc.Sertifikat = se.Sertifikat
        Assert.Equal(se.Id, Sertifikat.GetSertifikat(c).Id)
        Assert.Equal({se.Id}, SertifikatList.GetSertifikatList(lc).Select(Function(i) i.Id))
    End Sub

    <Fact>
    Public Sub KelompokIsListedEditedAndDeleted()
        Dim another As Kelompok = Kelompok.NewKelompok()
        ListedEditedAndDeleted("Kelompok", Kelompok.NewKelompok(), another, Function(id) Kelompok.GetKelompok(id), Sub(id) Kelompok.DeleteKelompok(id))
        Dim c = Kelompok.CriteriaInfo.NewCriteriaInfo : c.Kelompok = another.Kelompok
        Assert.Equal(another.Id, Kelompok.GetKelompok(c).Id)
        Dim lc = KelompokList.CriteriaInfo.NewCriteriaInfo : lc.Kelompok = another.Kelompok
        Assert.Equal(another.Id, KelompokList.GetKelompokList(lc).Single.Id)
    End Sub

    <Fact>
    Public Sub ListrikIsListedEditedAndDeleted()
        ListedEditedAndDeleted("Listrik", Listrik.NewListrik(), Listrik.NewListrik(), Function(id) Listrik.GetListrik(id), Sub(id) Listrik.DeleteListrik(id))
        ' Fetched and listed by name.
        Dim l As Listrik = Listrik.NewListrik() : l.Listrik = Unique("PLN") : l.Save()
        Dim c = Listrik.CriteriaInfo.NewCriteriaInfo, lc = ListrikList.CriteriaInfo.NewCriteriaInfo
        c.Listrik = l.Listrik : lc.Listrik = l.Listrik
        Assert.Equal(l.Id, Listrik.GetListrik(c).Id)
        Assert.Equal({l.Id}, ListrikList.GetListrikList(lc).Select(Function(i) i.Id))
    End Sub

    <Fact>
    Public Sub HargaPencarianIsListedOfferedInTheSearchEditedAndDeleted()
        Dim added As HargaPencarian = HargaPencarian.NewHargaPencarian()
        added.Keterangan = Unique("Murah")
        added.HargaMin = 0
        ' added spans 0 to 500000000; another leaves HargaMin at its default and sets only a
        ' maximum.
        added.HargaMax = 500000000
        added.Save()
        Dim another As HargaPencarian = HargaPencarian.NewHargaPencarian()
        another.Keterangan = Unique("Mahal")
        another.HargaMax = 900000000
        another.Save()
        Dim screen As Control = Open("tipHargaPencarian")
        Dim id As Long = ListedId(screen, "HargaPencarian", "Keterangan", added.Keterangan)
        ' The Id the grid lists must be the saved object's Id.
        Assert.Equal(id, added.Id)
        ' The criteria match on the description and both bounds together.
        Dim c = HargaPencarian.CriteriaInfo.NewCriteriaInfo : c.Keterangan = added.Keterangan : c.HargaMin = 0 : c.HargaMax = 500000000
        Assert.Equal(id, HargaPencarian.GetHargaPencarian(c).Id)
        Dim lc = HargaPencarianList.CriteriaInfo.NewCriteriaInfo : lc.Keterangan = added.Keterangan : lc.HargaMin = 0 : lc.HargaMax = 500000000
        Assert.Equal(id, HargaPencarianList.GetHargaPencarianList(lc).Single.Id)
        Dim form As New Form
        ' The search screen is shown so its price-range combo box is filled. FindStringExact
        ' returns -1 when the text is absent, so >= 0 means the range is offered.
        Dim search As New Screens.PropertiSearch(1)
        form.Controls.Add(search)
        form.Show()
        Assert.True(Ui.Control(search, "cboHargaPencarian").FindStringExact(added.Keterangan) >= 0)
        form.Dispose()
        Dim edited As HargaPencarian = HargaPencarian.GetHargaPencarian(id)
        ' The maximum rises from 500000000 to 600000000 and is read back as the Long 600000000L.
        edited.HargaMax = 600000000
        edited.Save(True)
        Assert.Equal(600000000L, HargaPencarian.GetHargaPencarian(id).HargaMax)
        ' The configuration screen opened earlier is still shown, so it is the one relisted after
        ' the deletion.
        DeletedAndRelisted(screen, "HargaPencarian", Sub() HargaPencarian.DeleteHargaPencarian(id))
        Assert.False(HargaPencarian.Exists(id))
    End Sub

    <Fact>
    Public Sub EmptyAndDuplicateNamesAreRefused()
        For Each name As String In {"Daerah", "Tipe", "Transaksi", "Hadap", "Status", "Sertifikat", "Kelompok", "Listrik"}
            ' Each lookup type is found by name in Daerah's assembly and namespace, and its
            ' parameterless shared New<name> factory is invoked with no target. All eight types
            ' must follow that naming.
            Dim added As Object = GetType(Daerah).Assembly.GetType(GetType(Daerah).Namespace & "." & name).GetMethod("New" & name, Type.EmptyTypes).Invoke(Nothing, Nothing)
            CallByName(added, name, CallType.Let, Unique(name))
            added.Save()
            Dim screen As Control = Open("tip" & name)
            Dim box As TextBox = Ui.Control(screen, "txt" & name)
            ' An empty name is expected to draw errKosong from Tambah.
            box.Text = ""
            Ui.Invoke(screen, "Tambah")
            Assert.Equal(Res("errKosong"), Ui.Control(screen, "err" & name).GetError(box))
            ' The saved name, entered in upper case, must be refused with errUnik, so the
            ' uniqueness check ignores case.
            box.Text = UCase(CallByName(added, name, CallType.Get))
            Ui.Invoke(screen, "Tambah")
            Assert.Equal(Res("errUnik"), Ui.Control(screen, "err" & name).GetError(box))
            ' Each pass disposes its own form; the saved entries stay in storage.
            screen.FindForm.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub PriceRangesWithoutDescriptionOrMaximumAreRefused()
        Dim screen As Control = Open("tipHargaPencarian")
        Dim errors As ErrorProvider = Ui.Control(screen, "errHargaPencarian")
        Dim maximum As TextBox = Ui.Control(screen, "txtHargaMaximal")
        ' Tambah on a blank form is expected to flag both the empty description and the zero
        ' maximum.
        Ui.Invoke(screen, "tipTambah_Click", Nothing, EventArgs.Empty)
        Assert.Equal(Res("errKosong"), errors.GetError(Ui.Control(screen, "txtKeterangan")))
        Assert.Equal(Res("errJanganNol"), errors.GetError(maximum))
        ' With a minimum of 100 and the maximum still blank, the maximum's message changes from
        ' errJanganNol to errLebihbesar0.
        Ui.Control(screen, "txtHargaMinimal").Text = "100"
        Ui.Invoke(screen, "tipTambah_Click", Nothing, EventArgs.Empty)
        Assert.Equal(Res("errLebihbesar0"), errors.GetError(maximum))
        screen.FindForm.Dispose()
    End Sub

    <Fact>
    Public Sub LookupsInUseAreNotDeleted()
        ' One uniquely named entry is saved per lookup so none collides with rows from earlier
        ' runs.
        Dim d As Daerah = Daerah.NewDaerah() : d.Daerah = Unique("Daerah") : d.Save()
        Dim t As Tipe = Tipe.NewTipe() : t.Tipe = Unique("Tipe") : t.Save()
        Dim tr As Transaksi = Transaksi.NewTransaksi() : tr.Transaksi = Unique("Transaksi") : tr.Save()
        Dim h As Hadap = Hadap.NewHadap() : h.Hadap = Unique("Hadap") : h.Save()
        Dim s As Status = Status.NewStatus() : s.Status = Unique("Status") : s.Save()
        Dim se As Sertifikat = Sertifikat.NewSertifikat() : se.Sertifikat = Unique("Sertifikat") : se.Save()
        Dim l As Listrik = Listrik.NewListrik() : l.Listrik = Unique("Listrik") : l.Save()
        Dim k As Kelompok = Kelompok.NewKelompok() : k.Kelompok = Unique("Kelompok") : k.Save()
        ' A contact in group k is enough to mark the group in use before any property exists.
        Dim owner As Kontak = Kontak.NewKontak() : owner.Nama = Unique("Pemilik") : owner.IdKelompok = k.Id : owner.Save()
        Assert.True(Kelompok.UseOnProperty(k.Id))
        ' Kelompok's Hapus on that group, opened by double-click, refuses with the in-use message.
        Dim screen As Control = Open("tipKelompok")
        Dim grid As DataGridView = Ui.Control(screen, "grdKelompok")
        grid.ClearSelection()
        ' The group's row is selected and its double-click handler invoked, so Hapus acts on that
        ' group.
        grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells("Id").Value) = k.Id).Selected = True
        Ui.Invoke(screen, "grdKelompok_DoubleClick", Nothing, EventArgs.Empty)
        ' Hapus is expected to produce exactly one message: the strKelompok text, ": ", then
        ' errDelete. The group must still exist afterwards.
        Assert.Equal({Res("strKelompok") & ": " & Res("errDelete")}, Ui.Boxes(Sub() Ui.Invoke(screen, "tipHapus_Click", Nothing, EventArgs.Empty)))
        Assert.True(Kelompok.Exists(k.Id))
        screen.FindForm.Dispose()
        ' The property references every other lookup and the contact, so each UseOnProperty below
        ' must return True.
        Dim listing As Properti = Properti.NewProperti()
        With listing
            .IdDaerah = d.Id : .IdTipe = t.Id : .IdTransaksi = tr.Id : .IdHadap = h.Id : .IdStatus = s.Id
            .IdSertifikat = se.Id : .IdListrik = l.Id : .IdKontak = owner.Id : .Lokasi = Unique("Jl.")
            .Gambar = "" : .Deskripsi = "" : .CreatedOn = "2024-01-01" : .LastUpdate = "2024-01-01"
            .Save()
        End With
        ' And does not short-circuit, so every check runs, and the assertion fails if any one is
        ' False.
        Assert.True(Daerah.UseOnProperty(d.Id) And Tipe.UseOnProperty(t.Id) And Transaksi.UseOnProperty(tr.Id) And Hadap.UseOnProperty(h.Id))
        Assert.True(Status.UseOnProperty(s.Id) And Sertifikat.UseOnProperty(se.Id) And Listrik.UseOnProperty(l.Id))
    End Sub

End Class
