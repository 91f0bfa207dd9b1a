<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.SkladbaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NováToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UpravitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.KonecToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SkladbaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NováToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OtevřítToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UložitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.NáhledATiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.KonecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SkladbaToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(840, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "Skladba"
        '
        'SkladbaToolStripMenuItem1
        '
        Me.SkladbaToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NováToolStripMenuItem1, Me.UpravitToolStripMenuItem, Me.ToolStripMenuItem3, Me.KonecToolStripMenuItem1})
        Me.SkladbaToolStripMenuItem1.Name = "SkladbaToolStripMenuItem1"
        Me.SkladbaToolStripMenuItem1.Size = New System.Drawing.Size(56, 20)
        Me.SkladbaToolStripMenuItem1.Text = "&Skladba"
        '
        'NováToolStripMenuItem1
        '
        Me.NováToolStripMenuItem1.Name = "NováToolStripMenuItem1"
        Me.NováToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NováToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.NováToolStripMenuItem1.Text = "&Nová"
        '
        'UpravitToolStripMenuItem
        '
        Me.UpravitToolStripMenuItem.Name = "UpravitToolStripMenuItem"
        Me.UpravitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.UpravitToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.UpravitToolStripMenuItem.Text = "&Otevřít"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(156, 6)
        '
        'KonecToolStripMenuItem1
        '
        Me.KonecToolStripMenuItem1.Name = "KonecToolStripMenuItem1"
        Me.KonecToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.KonecToolStripMenuItem1.Text = "&Konec"
        '
        'SkladbaToolStripMenuItem
        '
        Me.SkladbaToolStripMenuItem.Name = "SkladbaToolStripMenuItem"
        Me.SkladbaToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.SkladbaToolStripMenuItem.Text = "Skladba"
        '
        'NováToolStripMenuItem
        '
        Me.NováToolStripMenuItem.Name = "NováToolStripMenuItem"
        Me.NováToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NováToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.NováToolStripMenuItem.Text = "&Nová"
        '
        'OtevřítToolStripMenuItem
        '
        Me.OtevřítToolStripMenuItem.Name = "OtevřítToolStripMenuItem"
        Me.OtevřítToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OtevřítToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.OtevřítToolStripMenuItem.Text = "&Otevřít"
        '
        'UložitToolStripMenuItem
        '
        Me.UložitToolStripMenuItem.Name = "UložitToolStripMenuItem"
        Me.UložitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.UložitToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.UložitToolStripMenuItem.Text = "&Uložit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(143, 6)
        '
        'NáhledATiskToolStripMenuItem
        '
        Me.NáhledATiskToolStripMenuItem.Name = "NáhledATiskToolStripMenuItem"
        Me.NáhledATiskToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.NáhledATiskToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.NáhledATiskToolStripMenuItem.Text = "Ná&hled a tisk"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(143, 6)
        '
        'KonecToolStripMenuItem
        '
        Me.KonecToolStripMenuItem.Name = "KonecToolStripMenuItem"
        Me.KonecToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.KonecToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.KonecToolStripMenuItem.Text = "&Konec"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Soubory XML s notami|*.xml"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 694)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "Notový editor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SkladbaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NováToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtevřítToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UložitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NáhledATiskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KonecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkladbaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NováToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpravitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KonecToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

End Class
