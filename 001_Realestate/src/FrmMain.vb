' Hides the main window on load and runs a modal login dialog. If the dialog returns a nonzero
' user id, it loads that user and shows only the toolbar items for the user's group; otherwise the
' process ends. Each toolbar button replaces the single child of the content panel with a newly
' built view that fills the panel. Switching user reuses the same login form instance, so its
' fields and id are reset before it is shown again.
Imports Velberex.Realestate.Win.Lib
Imports Velberex.Realestate.Win.UI
Imports System.Threading
Imports System.Globalization

Public Class FrmMain
    Dim objdatabase As Database = New Database

    ''' <summary>
    ''' Starts as an empty user and is replaced after each successful login. Its Id is passed to the
    ''' property view, and its IdKelompokUser selects the menu layout.
    ''' </summary>
    Dim objUserLib As Velberex.Realestate.Win.Lib.User = Velberex.Realestate.Win.Lib.User.NewUser()
    Dim GLOBAL_USERID As Integer
    'Declare objek
    'Menampung halaman login
    Dim objLogin As New frmLogin


    ''' <summary>
    ''' Maps a group id to toolbar visibility: 1 shows only user management, 2 shows property,
    ''' contact and configuration but not user management, and 3 shows only property. Any other id
    ''' matches no case and leaves visibility as it was, either as the designer set it or as a
    ''' previous user left it.
    ''' </summary>
    Private Sub SetMenu(ByVal id As Int64)
        Select Case id
            Case 1
                With tipRealestate
                    .Items("tipProperti").Visible = False
                    .Items("tipKontak").Visible = False
                    .Items("tipKonfigurasi").Visible = False
                    .Items("tipUser").Visible = True
                End With
            Case 2
                With tipRealestate
                    .Items("tipProperti").Visible = True
                    .Items("tipKontak").Visible = True
                    .Items("tipKonfigurasi").Visible = True
                    .Items("tipUser").Visible = False
                End With
            Case 3
                With tipRealestate
                    .Items("tipProperti").Visible = True
                    .Items("tipKontak").Visible = False
                    .Items("tipKonfigurasi").Visible = False
                    .Items("tipUser").Visible = False
                End With
        End Select
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the login form closes, so the main window stays hidden during login.
    ''' A zero id means nobody logged in, and End stops the whole process at once.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        objLogin.ShowDialog()
        If objLogin.GLOBAL_USERID <> 0 Then
            objUserLib = Velberex.Realestate.Win.Lib.User.GetUser(objLogin.GLOBAL_USERID)
            Me.Show()
            SetMenu(objUserLib.IdKelompokUser)
        Else
            End
        End If
    End Sub

    Public Sub New()

        ' Done before any resource lookup, so the My.Resources strings below are read for the
        ' regional culture rather than the default UI culture.
        Thread.CurrentThread.CurrentUICulture = CultureInfo.CurrentCulture

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'Mengatur attribut pada toolstrip utama
        With tipRealestate
            .Items("tipProperti").Text = My.Resources.btnProperti
            .Items("tipKontak").Text = My.Resources.btnKontak
            .Items("tipKonfigurasi").Text = My.Resources.btnKonfigurasi
            .Items("tipUser").Text = My.Resources.btnUser

            'Mengatur attribut pada form utama
            Me.Text = My.Resources.NamaProduk
        End With

        With tipFile
            .Text = My.Resources.strFile
            .DropDownItems("tipKeluar").Text = My.Resources.btnKeluar
            .DropDownItems("tipGantiUser").Text = My.Resources.btnGantiUser
        End With

        With tipBantuan
            .Text = My.Resources.strBantuan
            .DropDownItems("tipWebsiteVelberex").Text = My.Resources.btnWebsite
            .DropDownItems("tipTentangSoftware").Text = My.Resources.btnTentangSoftware

            ' Hiding the purchase item means its click handler cannot run from this menu unless
            ' something makes the item visible again.
            .DropDownItems("tipBeliSoftware").Visible = False
        End With

    End Sub

    Private Sub tipProperti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipProperti.Click
        ' Each click removes the current view and builds a new one, so no view keeps state
        ' across menu switches; the removed view is disposed.
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        ' Only this view receives the logged-in user's id; the other views are built without
        ' arguments.
        Dim objPropertiSearch As New PropertiSearch(objUserLib.Id)
        pnlContent.Controls.Add(objPropertiSearch)
        With objPropertiSearch
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipKontak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipKontak.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim objKontak As New Velberex.Realestate.Win.UI.Kontak
        pnlContent.Controls.Add(objKontak)
        With objKontak
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipKonfigurasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipKonfigurasi.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim objKonfigurasi As New Konfigurasi
        pnlContent.Controls.Add(objKonfigurasi)
        With objKonfigurasi
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipUser.Click
        If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
        pnlContent.Controls.Clear()
        Dim objUser As New Velberex.Realestate.Win.UI.User
        pnlContent.Controls.Add(objUser)
        With objUser
            .Show()
            .BringToFront()
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub tipTentangSoftware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTentangSoftware.Click
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly after the dialog returns.
        Dim objSplash As New FrmSplash
        With objSplash
            .ShowButton = True
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub tipWebsiteVelberex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipWebsiteVelberex.Click
        Dim Browser As New WebBrowser
        ' Passing True opens the page in a separate browser window, so this control is never
        ' shown and is disposed once it has asked for that window.
        Browser.Navigate("http://www.vendor.example", True)
        Browser.Dispose()

    End Sub

    ''' <summary>
    ''' The login form is the same instance used at startup. Clearing its text boxes and id first
    ''' matters: otherwise a cancelled dialog would still report the previous user's id and log that
    ''' user straight back in.
    ''' </summary>
    Private Sub tipGantiUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipGantiUser.Click
        With objLogin
            Me.Hide()
            GLOBAL_USERID = 0
            .txtUsername.Text = ""
            .txtPassword.Text = ""
            .GLOBAL_USERID = 0

            .ShowDialog()
            ' Mirrors the startup path: a zero id after the dialog ends the application instead of
            ' returning to the hidden main window.
            If objLogin.GLOBAL_USERID <> 0 Then
                objUserLib = Velberex.Realestate.Win.Lib.User.GetUser(objLogin.GLOBAL_USERID)
                Me.Show()
                SetMenu(objUserLib.IdKelompokUser)
                ' Clears and disposes the view built for the previous user, so the new user
                ' starts with an empty panel.
                If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
                pnlContent.Controls.Clear()
            Else
                End
            End If
        End With

    End Sub

    ''' <summary>
    ''' End terminates the process immediately, without raising the form's closing events.
    ''' </summary>
    Private Sub tipKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipKeluar.Click
        End
    End Sub

    Private Sub tipBeliSoftware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipBeliSoftware.Click
        ' Uses the project's default instance of the serial form, so the same instance is reused
        ' on each call.
        frmSerial.ShowDialog()
    End Sub
End Class
