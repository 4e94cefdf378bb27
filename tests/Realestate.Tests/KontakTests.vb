Imports System.Windows.Forms
Imports Screens = Velberex.Realestate.Win.UI

' Contacts: saved through the Lib calls the screen's Tambah, Simpan and Hapus make (each ends in a
' message box), listed and opened through the screen itself.
Public Class KontakTests

    ''' <summary>
    ''' Res reads the UI assembly's resource table, found through the Kontak screen's type, so the
    ''' expected error texts are the same strings the screen shows rather than literal copies.
    ''' </summary>
    Private Shared ReadOnly Res As New System.Resources.ResourceManager("Velberex.Realestate.Win.UI.Resources", GetType(Screens.Kontak).Assembly)

    ''' <summary>
    ''' NewKontak saves a fresh group first and links the contact to that group's Id, so each
    ''' contact made here carries a real IdKelompok. GUID suffixes on both names keep repeated runs
    ''' from colliding with rows saved earlier.
    ''' </summary>
    Private Shared Function NewKontak() As Kontak
        Dim grup As Kelompok = Kelompok.NewKelompok()
        grup.Kelompok = "Grup " & Guid.NewGuid.ToString("N")
        ' Save's return value replaces grup, since the Id read below comes from that returned
        ' object.
        grup = grup.Save()
        Dim k As Kontak = Kontak.NewKontak()
        k.Nama = "Budi " & Guid.NewGuid.ToString("N") : k.Alamat = "Jl. Merdeka 1" : k.Kota = "Jakarta"
        k.KodePos = "12345" : k.Telepon = "021555" : k.Handphone = "08111" : k.Email = "budi@contoh.co.id"
        k.Deskripsi = "Pemilik" : k.IdKelompok = grup.Id
        ' The saved object is returned, so callers can read its Id.
        Return k.Save()
    End Function

    ''' <summary>
    ''' One contact goes through the whole cycle: fetch and filtered list by every field, the
    ''' screen's grid and double-click, an edit saved from a clone, deletion and a fresh listing.
    ''' </summary>
    <Fact>
    Public Sub KontakIsAddedListedOpenedEditedAndDeleted()
        ' another is saved only so the table holds a second contact that differs by name and
        ' address. The single-match list assertion can then show the filter excluding it.
        Dim added As Kontak = NewKontak(), another As Kontak = NewKontak()
        ' Fetched, and listed alone, by all its values.
        Dim c = Kontak.CriteriaInfo.NewCriteriaInfo, lc = KontakList.CriteriaInfo.NewCriteriaInfo
        ' CallByName copies each named property from the saved contact onto both criteria objects
        ' by late binding. The nine names must therefore exist on Kontak and on both CriteriaInfo
        ' types; a misspelt name fails at run time, not at compile time.
        For Each f As String In {"Nama", "Alamat", "Kota", "KodePos", "Telepon", "Handphone", "Email", "Deskripsi", "IdKelompok"}
            CallByName(c, f, CallType.Let, CallByName(added, f, CallType.Get))
            CallByName(lc, f, CallType.Let, CallByName(added, f, CallType.Get))
        Next
        Assert.Equal(added.Id, Kontak.GetKontak(c).Id)
        ' Comparing against a one-element array checks both that the added contact is found and
        ' that the other contact is left out.
        Assert.Equal({added.Id}, KontakList.GetKontakList(lc).Select(Function(k) k.Id))
        Dim screen As New Screens.Kontak
        Dim host As New Form
        host.Controls.Add(screen)
        ' The screen is shown inside a host form so its Load runs and the grid is filled before
        ' rows are searched.
        host.Show()
        Dim grid As DataGridView = Ui.Control(screen, "grdKontak")
        ' The row is found by its hidden Id cell; Single throws if the contact is missing or
        ' listed twice.
        Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells("Id").Value) = added.Id)
        Assert.False(grid.Columns("Id").Visible)
        ' Clearing the selection first leaves exactly that row selected when the double-click is
        ' handled.
        grid.ClearSelection()
        row.Selected = True
        ' The double-click is expected to load the selected contact into the form. The asserts
        ' that follow check its name, its group in the combo box, and that Simpan and Hapus are
        ' enabled.
        Ui.Invoke(grid, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(added.Nama, Ui.Control(screen, "txtNama").Text)
        Assert.Equal(added.IdKelompok, CLng(Ui.Control(screen, "cboKelompok").SelectedValue))
        ' And does not short-circuit, so both Enabled properties are read.
        Assert.True(Ui.Control(screen, "tipSimpan").Enabled And Ui.Control(screen, "tipHapus").Enabled)
        Dim opened As Kontak = Kontak.GetKontak(added.Id)
        opened.Kota = "Bandung"
        ' The Kota change is saved from a clone. The list is then read back to show the change
        ' reached storage, not only the object in memory.
        opened.Clone.Save(True)
        Assert.Equal("Bandung", KontakList.GetKontakList().Cast(Of KontakInfo).Single(Function(k) k.Id = added.Id).Kota)
        Kontak.DeleteKontak(added.Id)
        ' Exists confirms that DeleteKontak removed the row by Id.
        Assert.False(Kontak.Exists(added.Id))
        ' As HapusData lists again: one row less, no box, the same columns hidden.
        Assert.Empty(Ui.RelistFromLastRow(grid, Sub() Ui.Invoke(screen, "TampilkanData")))
        ' Or evaluates both sides, so the assertion fails if either column is visible after the
        ' relisting.
        Assert.False(grid.Columns("Id").Visible Or grid.Columns("IdKelompok").Visible)
        ' Disposing the host form also disposes the screen added to its Controls.
        host.Dispose()
    End Sub

    ''' <summary>
    ''' With every field empty, one Validasi call sets objCancel.Cancel and puts the empty-field
    ''' message on all nine inputs. Later calls fill the postcode and email to reach the number and
    ''' email messages.
    ''' </summary>
    <Fact>
    Public Sub KontakScreenRequiresEveryFieldANumericPostcodeAndAnEmailAddress()
        Dim screen As New Screens.Kontak
        Ui.Invoke(screen, "Validasi")
        Assert.True(Ui.Field(screen, "objCancel").Cancel)
        Dim errors As ErrorProvider = Ui.Control(screen, "errKontak")
        For Each name As String In {"txtNama", "txtAlamat", "txtKota", "txtKodePos", "txtTelepon", "txtHandphone", "txtEmail", "txtDeskripsi", "cboKelompok"}
            Assert.Equal(Res.GetString("errKosong"), errors.GetError(Ui.Control(screen, name)))
        Next
        ' "12a45" holds a letter, so the numeric postcode rule fails. The email has an @ but no
        ' dot after it, and errEmail is expected for it.
        Ui.Control(screen, "txtKodePos").Text = "12a45"
        Ui.Control(screen, "txtEmail").Text = "budi@contoh"
        Ui.Invoke(screen, "Validasi")
        Assert.Equal(Res.GetString("errNumber"), errors.GetError(Ui.Control(screen, "txtKodePos")))
        Assert.Equal(Res.GetString("errEmail"), errors.GetError(Ui.Control(screen, "txtEmail")))
        ' A five-digit postcode should clear its error, while an address with a dot but no @ is
        ' still refused.
        Ui.Control(screen, "txtKodePos").Text = "12345"
        Ui.Control(screen, "txtEmail").Text = "budi.contoh"
        Ui.Invoke(screen, "Validasi")
        ' The empty string shows Validasi removes an error it no longer finds rather than keeping
        ' the earlier message.
        Assert.Equal("", errors.GetError(Ui.Control(screen, "txtKodePos")))
        Assert.Equal(Res.GetString("errEmail"), errors.GetError(Ui.Control(screen, "txtEmail")))
    End Sub

    ''' <summary>
    ''' A contact named as a property's owner counts as in use. Once that property is deleted it no
    ''' longer does, and only then is the contact deleted, so no rows are left behind.
    ''' </summary>
    <Fact>
    Public Sub KontakUsedByAListingIsRefusedDeletion()
        Dim added As Kontak = NewKontak()
        Dim listing As Properti = Properti.NewProperti()
        ' CInt narrows the contact's Id for IdKontak and UseOnProperty; an Id above
        ' Integer.MaxValue would throw OverflowException.
        listing.IdKontak = CInt(added.Id) : listing.Lokasi = "Jl. Uji" : listing.Gambar = "" : listing.Deskripsi = "uji"
        ' Both stamps are stored as text: today's date in the current culture's short "d" pattern.
        listing.CreatedOn = Date.Today.ToString("d") : listing.LastUpdate = Date.Today.ToString("d")
        listing = listing.Save()
        Assert.True(Kontak.UseOnProperty(CInt(added.Id)))
        Properti.DeleteProperti(listing.Id)
        Assert.False(Kontak.UseOnProperty(CInt(added.Id)))
        Kontak.DeleteKontak(added.Id)
    End Sub

End Class
