<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOutput))
        Me.rtbPlay = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOpenExcel = New System.Windows.Forms.ToolStripButton()
        Me.tsbExcelRecord = New System.Windows.Forms.ToolStripButton()
        Me.tsbPause = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.tsbRightToLeft = New System.Windows.Forms.ToolStripButton()
        Me.tsbRighticon = New System.Windows.Forms.ToolStripButton()
        Me.tsbLefticon = New System.Windows.Forms.ToolStripButton()
        Me.rtbPause = New System.Windows.Forms.RichTextBox()
        Me.toolstripmenu = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.rtbOverFlow = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.toolstripmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtbPlay
        '
        Me.rtbPlay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbPlay.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbPlay.HideSelection = False
        Me.rtbPlay.Location = New System.Drawing.Point(0, 29)
        Me.rtbPlay.Margin = New System.Windows.Forms.Padding(4)
        Me.rtbPlay.Name = "rtbPlay"
        Me.rtbPlay.ReadOnly = True
        Me.rtbPlay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rtbPlay.Size = New System.Drawing.Size(836, 337)
        Me.rtbPlay.TabIndex = 1
        Me.rtbPlay.WordWrap = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOpenExcel, Me.tsbExcelRecord, Me.tsbPause, Me.ToolStripSeparator1, Me.tsbClear, Me.tsbRightToLeft, Me.tsbRighticon, Me.tsbLefticon})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(838, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOpenExcel
        '
        Me.tsbOpenExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpenExcel.Enabled = False
        Me.tsbOpenExcel.Image = My.Resources.Resources.document_up
        Me.tsbOpenExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpenExcel.Name = "tsbOpenExcel"
        Me.tsbOpenExcel.Size = New System.Drawing.Size(23, 22)
        Me.tsbOpenExcel.Text = "View In Excel"
        '
        'tsbExcelRecord
        '
        Me.tsbExcelRecord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExcelRecord.Image = My.Resources.Resources.nav_plain_green
        Me.tsbExcelRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelRecord.Name = "tsbExcelRecord"
        Me.tsbExcelRecord.Size = New System.Drawing.Size(23, 22)
        Me.tsbExcelRecord.Text = "Stream to CSV File"
        '
        'tsbPause
        '
        Me.tsbPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPause.Image = My.Resources.Resources.media_pause
        Me.tsbPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPause.Name = "tsbPause"
        Me.tsbPause.Size = New System.Drawing.Size(23, 22)
        Me.tsbPause.Text = "Pause"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbClear
        '
        Me.tsbClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClear.Image = My.Resources.Resources.document_plain
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(23, 22)
        Me.tsbClear.Text = "Clear Window"
        '
        'tsbRightToLeft
        '
        Me.tsbRightToLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRightToLeft.Enabled = False
        Me.tsbRightToLeft.Image = My.Resources.Resources.text_align_left
        Me.tsbRightToLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRightToLeft.Name = "tsbRightToLeft"
        Me.tsbRightToLeft.Size = New System.Drawing.Size(23, 22)
        Me.tsbRightToLeft.Text = "Right Justify"
        Me.tsbRightToLeft.Visible = False
        '
        'tsbRighticon
        '
        Me.tsbRighticon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRighticon.Enabled = False
        Me.tsbRighticon.Image = My.Resources.Resources.text_align_right
        Me.tsbRighticon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRighticon.Name = "tsbRighticon"
        Me.tsbRighticon.Size = New System.Drawing.Size(23, 22)
        Me.tsbRighticon.Text = "ToolStripButton1"
        Me.tsbRighticon.Visible = False
        '
        'tsbLefticon
        '
        Me.tsbLefticon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLefticon.Enabled = False
        Me.tsbLefticon.Image = My.Resources.Resources.text_align_left
        Me.tsbLefticon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLefticon.Name = "tsbLefticon"
        Me.tsbLefticon.Size = New System.Drawing.Size(23, 22)
        Me.tsbLefticon.Text = "ToolStripButton1"
        Me.tsbLefticon.Visible = False
        '
        'rtbPause
        '
        Me.rtbPause.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbPause.BackColor = System.Drawing.SystemColors.ControlLight
        Me.rtbPause.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbPause.HideSelection = False
        Me.rtbPause.Location = New System.Drawing.Point(0, 29)
        Me.rtbPause.Margin = New System.Windows.Forms.Padding(4)
        Me.rtbPause.Name = "rtbPause"
        Me.rtbPause.ReadOnly = True
        Me.rtbPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rtbPause.Size = New System.Drawing.Size(836, 337)
        Me.rtbPause.TabIndex = 5
        Me.rtbPause.Visible = False
        Me.rtbPause.WordWrap = False
        '
        'toolstripmenu
        '
        Me.toolstripmenu.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.toolstripmenu.Dock = System.Windows.Forms.DockStyle.None
        Me.toolstripmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.toolstripmenu.Location = New System.Drawing.Point(215, 1)
        Me.toolstripmenu.Name = "toolstripmenu"
        Me.toolstripmenu.Size = New System.Drawing.Size(136, 24)
        Me.toolstripmenu.TabIndex = 6
        Me.toolstripmenu.Text = "MenuStrip1"
        Me.toolstripmenu.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRun, Me.tsmStop})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(128, 20)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'tsmRun
        '
        Me.tsmRun.Name = "tsmRun"
        Me.tsmRun.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmRun.Size = New System.Drawing.Size(139, 22)
        Me.tsmRun.Text = "run"
        '
        'tsmStop
        '
        Me.tsmStop.Enabled = False
        Me.tsmStop.Name = "tsmStop"
        Me.tsmStop.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmStop.Size = New System.Drawing.Size(139, 22)
        Me.tsmStop.Text = "stop"
        '
        'rtbOverFlow
        '
        Me.rtbOverFlow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbOverFlow.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbOverFlow.HideSelection = False
        Me.rtbOverFlow.Location = New System.Drawing.Point(0, 29)
        Me.rtbOverFlow.Margin = New System.Windows.Forms.Padding(4)
        Me.rtbOverFlow.Name = "rtbOverFlow"
        Me.rtbOverFlow.ReadOnly = True
        Me.rtbOverFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rtbOverFlow.Size = New System.Drawing.Size(836, 337)
        Me.rtbOverFlow.TabIndex = 7
        Me.rtbOverFlow.Visible = False
        Me.rtbOverFlow.WordWrap = False
        '
        'frmOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 363)
        Me.Controls.Add(Me.rtbPause)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.rtbPlay)
        Me.Controls.Add(Me.rtbOverFlow)
        Me.Controls.Add(Me.toolstripmenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(500, 500)
        Me.MainMenuStrip = Me.toolstripmenu
        Me.MaximizeBox = False
        Me.Name = "frmOutput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " PRIBERO Terminal Output"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.toolstripmenu.ResumeLayout(False)
        Me.toolstripmenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtbPlay As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOpenExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExcelRecord As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRightToLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRighticon As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLefticon As System.Windows.Forms.ToolStripButton
    Friend WithEvents rtbPause As System.Windows.Forms.RichTextBox
    Friend WithEvents tsbPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolstripmenu As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbOverFlow As System.Windows.Forms.RichTextBox
End Class
