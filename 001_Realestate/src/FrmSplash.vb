''' <summary>
''' Shows a splash form with an OK button that is visible only when ShowButton was set beforehand,
''' and a version label made of a resource prefix followed by the application's assembly version.
''' </summary>
Public NotInheritable Class FrmSplash
    Dim mShowButton As Boolean
    Public Property ShowButton() As Boolean
        Get
            Return mShowButton
        End Get
        Set(ByVal value As Boolean)
            mShowButton = value
        End Set
    End Property

    ''' <summary>
    ''' Reads ShowButton only once, on load, so it must be set before the form is shown.
    ''' </summary>
    Private Sub FrmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ShowButton Then
            Me.btnOK.Visible = True
        Else
            Me.btnOK.Visible = False
        End If
        Me.lblVersion.Text = My.Resources.strVersion
        Me.lblVersion.Text = Me.lblVersion.Text + My.Application.Info.Version.ToString
    End Sub

    ''' <summary>
    ''' The UI culture is set from the regional culture before InitializeComponent, so the form's
    ''' localized resources are picked to match it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        System.Threading.Thread.CurrentThread.CurrentUICulture = _
            System.Globalization.CultureInfo.CurrentCulture
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
