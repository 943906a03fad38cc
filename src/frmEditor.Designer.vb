<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditor))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.stbSave = New System.Windows.Forms.ToolStrip()
        Me.tsbImportEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.stbSave.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 28)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(554, 373)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'stbSave
        '
        Me.stbSave.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImportEdit, Me.tsbSaveEdit, Me.tsbExit})
        Me.stbSave.Location = New System.Drawing.Point(0, 0)
        Me.stbSave.Name = "stbSave"
        Me.stbSave.Size = New System.Drawing.Size(554, 25)
        Me.stbSave.TabIndex = 1
        Me.stbSave.Text = "ToolStrip1"
        '
        'tsbImportEdit
        '
        Me.tsbImportEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbImportEdit.Image = My.Resources.Resources.document_edit
        Me.tsbImportEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImportEdit.Name = "tsbImportEdit"
        Me.tsbImportEdit.Size = New System.Drawing.Size(23, 22)
        Me.tsbImportEdit.Text = "Import changes to 159"
        '
        'tsbSaveEdit
        '
        Me.tsbSaveEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveEdit.Image = My.Resources.Resources.save_as
        Me.tsbSaveEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveEdit.Name = "tsbSaveEdit"
        Me.tsbSaveEdit.Size = New System.Drawing.Size(23, 22)
        Me.tsbSaveEdit.Text = "Save to TXT file"
        '
        'tsbExit
        '
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExit.Image = My.Resources.Resources.exiticon
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(23, 22)
        Me.tsbExit.Text = "Exit Editor"
        '
        'frmEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 401)
        Me.Controls.Add(Me.stbSave)
        Me.Controls.Add(Me.RichTextBox1)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditor"
        Me.Text = "Editor"
        Me.stbSave.ResumeLayout(False)
        Me.stbSave.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents stbSave As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbImportEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveEdit As System.Windows.Forms.ToolStripButton
End Class
