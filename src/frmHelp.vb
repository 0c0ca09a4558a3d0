''' <summary>
''' Form whose only control is a browser filling the window; on load it opens the path held in
''' frmMain.strRTFFile.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmHelp
    Inherits System.Windows.Forms.Form

    Friend WithEvents webHelp As System.Windows.Forms.WebBrowser

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.webHelp = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        'webHelp
        Me.webHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webHelp.Name = "webHelp"
        'frmHelp
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.webHelp)
        Me.Name = "frmHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JALROTEC USB TTL Help"
        Me.ResumeLayout(False)
    End Sub

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        webHelp.Navigate(frmMain.strRTFFile)

    End Sub

End Class
