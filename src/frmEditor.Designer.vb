<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditor))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SkladbaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UložitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UložitjakoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaktToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miT3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miT4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miT5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.KeyCatcher = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(657, 444)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(0, 483)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(657, 55)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SkladbaToolStripMenuItem, Me.TaktToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(657, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SkladbaToolStripMenuItem
        '
        Me.SkladbaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UložitToolStripMenuItem, Me.UložitjakoToolStripMenuItem})
        Me.SkladbaToolStripMenuItem.MergeIndex = 0
        Me.SkladbaToolStripMenuItem.Name = "SkladbaToolStripMenuItem"
        Me.SkladbaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.SkladbaToolStripMenuItem.Text = "&Uložení"
        '
        'UložitToolStripMenuItem
        '
        Me.UložitToolStripMenuItem.Name = "UložitToolStripMenuItem"
        Me.UložitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.UložitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UložitToolStripMenuItem.Text = "&Uložit"
        '
        'UložitjakoToolStripMenuItem
        '
        Me.UložitjakoToolStripMenuItem.Name = "UložitjakoToolStripMenuItem"
        Me.UložitjakoToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UložitjakoToolStripMenuItem.Text = "Uložit &jako..."
        '
        'TaktToolStripMenuItem
        '
        Me.TaktToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miT3, Me.miT4, Me.miT5})
        Me.TaktToolStripMenuItem.Name = "TaktToolStripMenuItem"
        Me.TaktToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.TaktToolStripMenuItem.Text = "&Takt"
        '
        'miT3
        '
        Me.miT3.Name = "miT3"
        Me.miT3.Size = New System.Drawing.Size(101, 22)
        Me.miT3.Text = "&3/4"
        '
        'miT4
        '
        Me.miT4.Name = "miT4"
        Me.miT4.Size = New System.Drawing.Size(101, 22)
        Me.miT4.Text = "&4/4"
        '
        'miT5
        '
        Me.miT5.Name = "miT5"
        Me.miT5.Size = New System.Drawing.Size(101, 22)
        Me.miT5.Text = "&5/4"
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 468)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(657, 15)
        Me.HScrollBar1.TabIndex = 3
        '
        'KeyCatcher
        '
        Me.KeyCatcher.Location = New System.Drawing.Point(210, 185)
        Me.KeyCatcher.Name = "KeyCatcher"
        Me.KeyCatcher.Size = New System.Drawing.Size(100, 20)
        Me.KeyCatcher.TabIndex = 0
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Soubory XML s notami|*.xml"
        '
        'frmEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(657, 538)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.KeyCatcher)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmEditor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TaktToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miT3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miT4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miT5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents KeyCatcher As System.Windows.Forms.TextBox
    Friend WithEvents SkladbaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UložitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UložitjakoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

End Class
