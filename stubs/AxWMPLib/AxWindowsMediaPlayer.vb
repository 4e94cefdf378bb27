' A plain stand-in for the Windows Media Player ActiveX control (AxWMPLib), so the program builds
' and runs where Windows Media Player is not installed. It is an ordinary label, not an AxHost
' (which needs COM): it plays nothing and just shows the URL it was given as its text.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Public Class AxWindowsMediaPlayer
    Inherits Label
    Implements ISupportInitialize

    Private _url As String

    Public Sub New()
        BorderStyle = BorderStyle.FixedSingle
        TextAlign = ContentAlignment.MiddleCenter
    End Sub

    ' Setting Nothing or "" clears the text, as clearing the URL stops the real player.
    Public Property URL As String
        Get
            Return _url
        End Get
        Set(value As String)
            _url = value
            Text = If(value, "")
        End Set
    End Property

    ' Kept but unused; the designer's resource may be missing, so Nothing is accepted.
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property OcxState As AxHost.State

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
