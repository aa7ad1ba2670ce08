''' <summary>
''' バージョン情報: the program's name and version, as the tray icon's text gives them.
''' </summary>
Public Class Ver
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelVer As New Label
    Friend WithEvents ButtonClose As New Button

    Public Sub New()
        Me.Text = "バージョン情報"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(260, 90)
        LabelVer.SetBounds(12, 15, 236, 20)
        LabelVer.TextAlign = ContentAlignment.MiddleCenter
        ' The text is copied once, from the default Form1 instance, when this form is built, so
        ' later changes to the tray text are not shown.
        LabelVer.Text = Form1.NotifyIcon1.Text
        ButtonClose.SetBounds(92, 50, 75, 25)
        ButtonClose.Text = "閉じる"
        Me.Controls.Add(LabelVer)
        Me.Controls.Add(ButtonClose)
        ' Enter presses ButtonClose, whose Click handler closes the form.
        Me.AcceptButton = ButtonClose
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
