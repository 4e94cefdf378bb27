' Runs the login dialog: on load it fills its labels, title and menus from the resource strings.
' On a click it checks that neither box is empty, then asks ML.User whether the username and
' password exist. On a match it loads that user's record, stores its Id in GLOBAL_USERID and
' closes with DialogResult.OK. The shared objCancel flag carries the result of validasiLogin to
' the click handler, so validation must run before the credential check.
Imports ML = Velberex.Realestate.Win.Lib

Public Class frmLogin

#Region " FIELD "
    Private objUser As ML.User
    ''' <summary>
    ''' Not raised as an event; it is a flag that lives across clicks, written by validasiLogin and
    ''' read by btnLogin_Click.
    ''' </summary>
    Private objCancel As New System.ComponentModel.CancelEventArgs
    Public GLOBAL_USERID As Integer
#End Region

#Region " METHOD "

    Private Sub validasiLogin()

        If txtUsername.Text = String.Empty Then
            errLogin.SetError(txtUsername, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errLogin.SetError(txtUsername, "")
        End If

        If txtPassword.Text = String.Empty Then
            errLogin.SetError(txtPassword, My.Resources.errKosong)
            objCancel.Cancel = True
        Else
            errLogin.SetError(txtPassword, "")
        End If

        ' Only this block resets Cancel to False, so after a failed attempt the flag stays True
        ' until both boxes are filled.
        If txtUsername.Text <> String.Empty And txtPassword.Text <> String.Empty Then
            errLogin.SetError(txtUsername, "")
            errLogin.SetError(txtPassword, "")
            objCancel.Cancel = False
        End If
    End Sub

#End Region

#Region " SUB & FUNCTION "

    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnLogin.Text = My.Resources.strLogin
        lblUsername.Text = My.Resources.strUsername
        lblPassword.Text = My.Resources.strPassword

        Me.Text = My.Resources.NamaProduk

        With tipFile
            .Text = My.Resources.strFile
            .DropDownItems("tipKeluar").Text = My.Resources.btnKeluar
        End With

        With tipBantuan
            .Text = My.Resources.strBantuan
            .DropDownItems("tipTentangSoftware").Text = My.Resources.btnTentangSoftware
            .DropDownItems("tipWebsiteVelberex").Text = My.Resources.btnWebsite
            ' The purchase item is hidden, so the menu gives no way to reach
            ' tipBeliSoftware_Click.
            .DropDownItems("tipBeliSoftware").Visible = False
        End With

    End Sub

#End Region

#Region " EVENT "

    Public Sub New()

        ' Set before InitializeComponent so the resource lookups in Login_Load follow the current
        ' culture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.CurrentCulture

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        Try
            validasiLogin()

            If objCancel.Cancel <> True Then
                ' Wrong credentials keep the dialog open and show errLogin on the username box
                ' only.
                If ML.User.Exists(Me.txtUsername.Text, Me.txtPassword.Text) = True Then

                    Dim objCriteriaInfo As ML.User.CriteriaInfo = ML.User.CriteriaInfo.NewCriteriaInfo

                    With objCriteriaInfo
                        .Pengguna = Me.txtUsername.Text
                        .Katakunci = Me.txtPassword.Text
                    End With

                    objUser = ML.User.GetUser(objCriteriaInfo)
                    ' Setting DialogResult ends the dialog and only hides the form (a plain Hide
                    ' leaves the main window disabled under Mono), so the caller can still read
                    ' GLOBAL_USERID afterwards.
                    GLOBAL_USERID = CInt(objUser.Id)

                    Me.DialogResult = DialogResult.OK
                Else
                    errLogin.SetError(txtUsername, My.Resources.errLogin)
                End If
            End If

        Catch ex As Exception
            ' Any exception from validation or the ML.User calls shows up here as a message, and
            ' the dialog stays open.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method igbtnLogin_Click")
        End Try

    End Sub
    Private Sub tipTentangSoftware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTentangSoftware.Click
        With New FrmSplash
            .ShowButton = True
            .ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            .Dispose()
        End With
    End Sub
    Private Sub tipWebsiteVelberex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipWebsiteVelberex.Click
        'Show the vendor website
        Dim Browser As New System.Windows.Forms.WebBrowser
        ' Passing True opens a separate browser window, so this control is never shown and is
        ' disposed once it has asked for that window.
        Browser.Navigate("http://www.vendor.example", True)
        Browser.Dispose()
    End Sub
    ''' <summary>
    ''' The End statement stops the whole process at once, so no DialogResult reaches the caller.
    ''' </summary>
    Private Sub tipKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipKeluar.Click
        End
    End Sub
    Private Sub tipBeliSoftware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipBeliSoftware.Click
        frmSerial.ShowDialog()
    End Sub

#End Region

End Class
