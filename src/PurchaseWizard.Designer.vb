<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseWizard))
        Me.BrowserPanel = New System.Windows.Forms.Panel
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.Status = New System.Windows.Forms.ToolStripStatusLabel
        Me.Browser = New System.Windows.Forms.WebBrowser
        Me.BrowserPanel.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'BrowserPanel
        '
        Me.BrowserPanel.Controls.Add(Me.StatusStrip)
        Me.BrowserPanel.Controls.Add(Me.Browser)
        resources.ApplyResources(Me.BrowserPanel, "BrowserPanel")
        Me.BrowserPanel.Name = "BrowserPanel"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Status})
        resources.ApplyResources(Me.StatusStrip, "StatusStrip")
        Me.StatusStrip.Name = "StatusStrip"
        '
        'Status
        '
        Me.Status.Name = "Status"
        resources.ApplyResources(Me.Status, "Status")
        '
        'Browser
        '
        resources.ApplyResources(Me.Browser, "Browser")
        Me.Browser.Name = "Browser"
        '
        'PurchaseWizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BrowserPanel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PurchaseWizard"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.BrowserPanel.ResumeLayout(False)
        Me.BrowserPanel.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BrowserPanel As System.Windows.Forms.Panel
    Friend WithEvents Browser As System.Windows.Forms.WebBrowser
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents Status As System.Windows.Forms.ToolStripStatusLabel
End Class
