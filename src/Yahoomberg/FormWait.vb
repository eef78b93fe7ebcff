''' <summary>
''' 待機ウィンドウ: shown while the screen or the settings dialog fetch their data.
''' </summary>
Public Class FormWait
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Dim LabelWait As New Label
        LabelWait.Dock = DockStyle.Fill
        LabelWait.TextAlign = ContentAlignment.MiddleCenter
        LabelWait.Text = "情報を取得しています。しばらくお待ちください..."
        Me.Controls.Add(LabelWait)
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(320, 80)
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.Text = "Yahoomberg"
    End Sub

End Class
