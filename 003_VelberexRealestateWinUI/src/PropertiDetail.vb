' Hosts one of four detail views for a property inside pnlContent, builds the Properti view on
' load and swaps views when a tip item is clicked. The stored strings mID and mIDUser are
' converted to Long and passed to each view's constructor. While mID is unset, only Properti can
' be built, from the user ID alone. Each handler disposes and clears the current view before
' adding the next one and reports any exception in a message box.
Imports System.Windows.Forms
Public Class PropertiDetail

    'Attribute
    Private mID As String
    ''' <summary>
    ''' Both IDs are kept as strings, but every view receives them through CType(..., Long), so they
    ''' must hold numeric text: "42" becomes 42, while text such as "abc" throws and is reported by
    ''' the handler's message box.
    ''' </summary>
    Private mIDUser As String

    'Property implementation
    Public Property ID() As String
        Get
            ID = mID
        End Get
        Set(ByVal value As String)
            mID = value
        End Set
    End Property

    Public Property IDUser() As String
        Get
            IDUser = mIDUser
        End Get
        Set(ByVal value As String)
            mIDUser = value
        End Set
    End Property

    'Constructors
    'Constructor #1 editing
    Public Sub New(ByVal objID As String, ByVal objIDUser As String)
        InitializeComponent()
        ' With both IDs set, every tab handler can build its view; the tip items keep their
        ' designer Enabled settings.
        ID = objID
        IDUser = objIDUser
    End Sub

    'Constructor #2 new property
    Public Sub New(ByVal objIDUser As String)
        InitializeComponent()
        ' mID stays Nothing here, which sends tipProperti_Click down its Else branch that builds
        ' Properti from the user ID alone.
        IDUser = objIDUser
        ' Only Properti and Tutup are enabled because the Gambar, Video and Denah handlers convert
        ' mID, which has no value yet.
        tipProperti.Enabled = True
        tipGambar.Enabled = False
        tipVideo.Enabled = False
        tipDenah.Enabled = False
        tipTutup.Enabled = True
    End Sub

    'Method Implementation for form properties Detail()
    Private Sub PropertiDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions come from the resources, so the tab labels follow the resource file rather than
        ' the designer.
        Me.tipProperti.Text = My.Resources.tabProperti
        Me.tipGambar.Text = My.Resources.tabGambar
        Me.tipVideo.Text = My.Resources.tabVideo
        Me.tipDenah.Text = My.Resources.tabDenah
        Me.tipTutup.Text = My.Resources.tabTutup
        ' Calling the handler directly makes Properti the first view shown; the handler ignores
        ' the load event's sender and args that are passed through.
        tipProperti_Click(sender, e)
    End Sub


    'On click tipProperti
    Private Sub tipProperti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipProperti.Click
        Try
            ' The previous view is disposed (no view is reused) and the panel cleared before the
            ' new view is built, so a failed conversion or constructor leaves the panel empty.
            If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
            pnlContent.Controls.Clear()
            ' After New("5", "7"), mID is "5", so Properti(5, 7) is built; after New("7"), mID is
            ' Nothing and Properti(7) is used.
            If (Not mID Is Nothing) Then
                Dim pProp As New Properti(CType(mID, Long), CType(mIDUser, Long))
                With pnlContent.Controls
                    .Add(pProp)
                End With
                With pProp
                    .Show()
                    .BringToFront()
                    ' Dock is set after the view joins pnlContent, so the view fills the panel and
                    ' resizes with it.
                    .Dock = DockStyle.Fill
                End With
            Else
                Dim pProp As New Properti(CType(mIDUser, Long))
                With pnlContent.Controls
                    .Add(pProp)
                End With
                With pProp
                    .Show()
                    .BringToFront()
                    .Dock = DockStyle.Fill
                End With
            End If
        Catch ex As Exception
            ' The message is shown instead of rethrown, so the form stays open with whatever the
            ' panel still holds, possibly nothing.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method tipProperti_Click")
        End Try
    End Sub

    'On click tipGambar
    Private Sub tipGambar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipGambar.Click
        Try
            If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
            pnlContent.Controls.Clear()
            ' Unlike tipProperti_Click, there is no Nothing check on mID here, so this path
            ' depends on the editing constructor having set it.
            Dim pGambar As New Gambar(CType(mID, Long), CType(mIDUser, Long))
            With pnlContent.Controls
                .Add(pGambar)
            End With
            With pGambar
                .Show()
                .BringToFront()
                .Dock = DockStyle.Fill
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method tipGambar_Click")
        End Try
    End Sub

    'On click tipVideo
    Private Sub tipVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipVideo.Click
        Try
            If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
            pnlContent.Controls.Clear()
            ' Same dispose, clear and add order as the other handlers, so pnlContent holds at most
            ' one view.
            Dim pVideo As New Video(CType(mID, Long), CType(mIDUser, Long))
            With pnlContent.Controls
                .Add(pVideo)
            End With
            With pVideo
                .Show()
                .BringToFront()
                .Dock = DockStyle.Fill
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method tipVideo_Click")
        End Try
    End Sub

    'On click tipDenah
    Private Sub tipDenah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipDenah.Click
        Try
            If pnlContent.Controls.Count > 0 Then pnlContent.Controls(0).Dispose()
            pnlContent.Controls.Clear()
            ' The Denah view also needs both IDs, so the Enabled settings from the new-property
            ' constructor keep this handler from being clicked.
            Dim pDenah As New Denah(CType(mID, Long), CType(mIDUser, Long))
            With pnlContent.Controls
                .Add(pDenah)
            End With
            With pDenah
                .Show()
                .BringToFront()
                .Dock = DockStyle.Fill
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method tipDenah_Click")
        End Try
    End Sub

    'On click tipTutup
    Private Sub tipTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        ' Closing the parent form (which disposes itself once closed) ends the dialog; disposing it
        ' leaves the main window disabled under Mono. This control must be hosted on a form.
        Me.ParentForm.Close()
    End Sub


End Class
