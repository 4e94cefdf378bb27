Imports System.Windows.Forms
Imports Screens = Velberex.Realestate.Win.UI

' Users: saved through the Lib calls the screen's Tambah, Simpan and Hapus make (each ends in a
' message box), listed and opened through the screen; the session through the login form and FrmMain.
Public Class UserTests

    ''' <summary>
    ''' Expected message-box and error texts are read from the screen assembly's resources, so the
    ''' assertions compare against the same strings the screen shows.
    ''' </summary>
    Private Shared ReadOnly Res As New System.Resources.ResourceManager("Velberex.Realestate.Win.UI.Resources", GetType(Screens.User).Assembly)

    <Fact>
    Public Sub UserIsAddedListedOpenedEditedDeletedAndLogsInToTheMenuOfItsGroup()
        Dim added As User = User.NewUser()
        ' The username carries a fresh GUID suffix so repeated runs never find an existing user
        ' with the same name; the password "operator1" has 9 characters, inside the 7 to 50 range
        ' the second test checks.
        added.Nama = "Operator" : added.Pengguna = "op" & Guid.NewGuid.ToString("N") : added.Katakunci = "operator1"
        added.IdKelompokUser = 2
        added = added.Save()
        Dim c = UserList.CriteriaInfo.NewCriteriaInfo
        c.Nama = "Operator" : c.Pengguna = added.Pengguna : c.Katakunci = "operator1" : c.KelompokUser = "Operator"
        ' Filtering by all four criteria must return exactly the added Id, so an extra or
        ' duplicate match fails the sequence comparison.
        Assert.Equal({added.Id}, UserList.GetUserList(c).Select(Function(u) u.Id))
        Dim screen As New Screens.User
        Dim host As New Form
        host.Controls.Add(screen)
        host.Show()
        Dim grid As DataGridView = Ui.Control(screen, "grdUser")
        ' Single fails if the username is listed zero times or more than once.
        Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("Pengguna").Value = added.Pengguna)
        Assert.Equal("Operator", row.Cells("KelompokUser").Value)
        Dim groups = KelompokUserList.CriteriaInfo.NewCriteriaInfo : groups.KelompokUser = "Operator"
        ' Group 2, given to the user above, is checked to be the group named "Operator" that the
        ' grid shows.
        Assert.Equal(2L, KelompokUserList.GetKelompokUserList(groups).Single.Id)
        Assert.False(grid.Columns("Katakunci").Visible)
        grid.ClearSelection()
        row.Selected = True
        ' OnDoubleClick is protected, so it is reached by reflection; it raises the grid's
        ' DoubleClick event, which the screen handles by loading the one selected row into its
        ' edit boxes.
        Ui.Invoke(grid, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(added.Pengguna, Ui.Control(screen, "txtUsername").Text)
        Assert.Equal(2L, CLng(Ui.Control(screen, "cboKelompokUser").SelectedValue))
        ' And evaluates both late-bound Enabled values, so both buttons must be enabled after a
        ' row is opened.
        Assert.True(Ui.Control(screen, "tipSimpan").Enabled And Ui.Control(screen, "tipHapus").Enabled)
        ' The stored password is not put in the boxes; left empty, Simpan keeps it.
        Assert.Equal("", Ui.Control(screen, "txtPassword").Text & Ui.Control(screen, "txtPassword2").Text)
        Ui.Control(screen, "txtNama").Text = "Operator Satu"
        ' Boxes collects the single update box as "title: text", where the title is the strUser
        ' resource.
        Assert.Equal({Res.GetString("strUser") & ": " & Res.GetString("msgboxUpdate")}, Ui.Boxes(Sub() Ui.Invoke(screen, "tipSimpan_Click", Nothing, EventArgs.Empty)))
        ' The password boxes were left empty before Simpan, so the stored password must still be
        ' "operator1".
        Assert.Equal("operator1", User.GetUser(added.Id).Katakunci)
        Dim opened As User = User.GetUser(added.Id)
        opened.Nama = "Operator Dua"
        ' Saving a clone through the Lib, without the screen, must also persist the new name.
        opened.Clone.Save(True)
        Assert.Equal("Operator Dua", User.GetUser(added.Id).Nama)

        ' As FrmMain does: the login dialog modal over a window, which it must leave enabled.
        Dim owner As New Form
        ' Global picks the login form from the Realestate namespace rather than from
        ' Velberex.Realestate.
        Dim login As New Global.Realestate.frmLogin
        Ui.Control(login, "txtUsername").Text = added.Pengguna
        Ui.Control(login, "txtPassword").Text = "operator1"
        ' btnLogin_Click runs while the dialog is modal; ShowDialogThen closes the dialog
        ' afterwards only if it is still visible.
        ShowDialogThen(login, Sub() Ui.Invoke(login, "btnLogin_Click", Nothing, EventArgs.Empty), owner)
        ' GLOBAL_USERID is compared as an Integer, so the Long Id is converted with CInt.
        Assert.Equal(CInt(added.Id), login.GLOBAL_USERID)
        Assert.True(owner.Enabled)
        owner.Dispose()
        Dim main As New Global.Realestate.FrmMain
        Dim menu As ToolStrip = Ui.Control(main, "tipRealestate")
        ' Entry i-1 lists the items group i may see. For example, with group 2 "tipUser" is not in
        ' "tipProperti tipKontak tipKonfigurasi", so that item must be unavailable.
        Dim menus As String() = {"tipUser", "tipProperti tipKontak tipKonfigurasi", "tipProperti"}
        For group As Integer = 1 To 3
            Ui.Invoke(main, "SetMenu", CLng(group))
            For Each name As String In {"tipProperti", "tipKontak", "tipKonfigurasi", "tipUser"}
                ' Available is checked instead of Visible because main is never shown, and Visible
                ' reads False for items on an unshown form.
                Assert.Equal(menus(group - 1).Split(" "c).Contains(name), menu.Items(name).Available)
            Next
        Next
        main.Dispose()

        User.DeleteUser(added.Id)
        Assert.False(User.Exists(added.Id))
        ' GetUser wraps the Lib's error in a DataPortalException, and its inner message names the
        ' missing user.
        Assert.Equal("User not found", Assert.Throws(Of Csla.DataPortalException)(Sub() User.GetUser(added.Id)).InnerException.Message)
        ' As HapusData lists again: one row less, no box, the same columns hidden.
        Assert.Empty(Ui.RelistFromLastRow(grid, Sub() Ui.Invoke(screen, "DisplayUser")))
        ' Or evaluates both columns, so neither may become visible after relisting.
        Assert.False(grid.Columns("Katakunci").Visible Or grid.Columns("Id").Visible)
        host.Dispose()
    End Sub

    <Fact>
    Public Sub UserScreenWantsAPasswordOf7To50CharactersTypedTwiceAlike()
        Dim screen As New Screens.User
        Dim host As New Form
        host.Controls.Add(screen)
        host.Show()
        Dim errors As ErrorProvider = Ui.Control(screen, "errUser")
        Ui.Control(screen, "txtNama").Text = "Operator"
        Ui.Control(screen, "txtUsername").Text = "op"
        ' Each case gives the password, its confirmation, and the error key expected on each box,
        ' where "" means no error. For example, 51 characters leaves txtPassword clear but flags
        ' txtPassword2 with errPassword; 50 characters passes.
        Dim cases As String()() = {New String() {"abc", "abc", "errPassword", "errPassword"},
            New String() {New String("a"c, 51), New String("a"c, 51), "", "errPassword"},
            New String() {"operator1", "operator2", "", "errPasswordNotEqual"},
            New String() {"operator1", "operator1", "", ""}, New String() {New String("a"c, 50), New String("a"c, 50), "", ""}}
        For Each c As String() In cases
            Ui.Control(screen, "txtPassword").Text = c(0)
            Ui.Control(screen, "txtPassword2").Text = c(1)
            Ui.Invoke(screen, "ValidasiData")
            ' ValidasiData runs first, then ValidasiPassword2, so the expected errors are those
            ' left after both.
            Ui.Invoke(screen, "ValidasiPassword2")
            Assert.Equal(If(c(2) = "", "", Res.GetString(c(2))), errors.GetError(Ui.Control(screen, "txtPassword")))
            Assert.Equal(If(c(3) = "", "", Res.GetString(c(3))), errors.GetError(Ui.Control(screen, "txtPassword2")))
            ' The shared cancel flag must be set exactly when the confirmation box has an error.
            Assert.Equal(c(3) <> "", Ui.Field(screen, "objCancel").Cancel)
        Next
        host.Dispose()
    End Sub

    <Fact>
    Public Sub LoginMarksEmptyFieldsAndAWrongPairAndAboutShowsItsVersionAndCloses()
        ' These resources belong to the Realestate assembly, not to the screens' assembly behind
        ' Res.
        Dim res As New System.Resources.ResourceManager("Realestate.Resources", GetType(Global.Realestate.frmLogin).Assembly)
        Dim login As New Global.Realestate.frmLogin
        Dim errors As ErrorProvider = Ui.Control(login, "errLogin")
        ' Clicking with both boxes empty must mark each one with errKosong.
        Ui.Invoke(login, "btnLogin_Click", Nothing, EventArgs.Empty)
        Assert.Equal(res.GetString("errKosong"), errors.GetError(Ui.Control(login, "txtUsername")))
        Assert.Equal(res.GetString("errKosong"), errors.GetError(Ui.Control(login, "txtPassword")))
        Ui.Control(login, "txtUsername").Text = "admin"
        Ui.Control(login, "txtPassword").Text = "salah123"
        Ui.Invoke(login, "btnLogin_Click", Nothing, EventArgs.Empty)
        Assert.Equal(res.GetString("errLogin"), errors.GetError(Ui.Control(login, "txtUsername")))
        ' A pair that matches no user leaves GLOBAL_USERID at 0.
        Assert.Equal(0, login.GLOBAL_USERID)

        Dim main As New Form
        Dim about As New Global.Realestate.FrmSplash
        about.ShowButton = True
        Dim shown As Boolean
        ShowDialogThen(about, Sub()
                                  ' btnOK is read inside the dialog, since its Visible reads True
                                  ' only while the dialog is shown.
                                  shown = Ui.Control(about, "btnOK").Visible
                                  Ui.Invoke(about, "btnOK_Click", Nothing, EventArgs.Empty)
                              End Sub, main)
        Assert.True(shown And main.Enabled)
        Assert.StartsWith(res.GetString("strVersion"), Ui.Control(about, "lblVersion").Text)
        ' The version label must end in four dot-separated numbers.
        Assert.Matches("\d+\.\d+\.\d+\.\d+$", Ui.Control(about, "lblVersion").Text)
        main.Dispose()
    End Sub

    ''' <summary>Shows dialog modally over a shown owner and runs click once the dialog is up.</summary>
    Private Shared Sub ShowDialogThen(ByVal dialog As Form, ByVal click As Action, ByVal owner As Form)
        ' The owner is shown first so that it is the active window the modal dialog disables and
        ' later enables again.
        owner.Show()
        Dim tick As New Timer With {.Interval = 200}
        AddHandler tick.Tick, Sub()
                                  ' The timer is stopped first so click runs once, even if it
                                  ' takes longer than the interval.
                                  tick.Stop()
                                  click()
                                  If dialog.Visible Then dialog.Close()
                              End Sub
        tick.Start()
        ' The Forms timer ticks on this thread through the dialog's own message loop, so click
        ' runs while ShowDialog is blocking.
        dialog.ShowDialog()
    End Sub

End Class
