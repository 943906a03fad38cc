<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTerminal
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTerminal))
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveToPac = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmOpenOutputWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSampleCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoilerPlateCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ex2GenPurposeLEDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ex3FlashBothLEDsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ex4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ex5BASICsBitwiseExpressionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ex6CreateASquareWaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ex7ChannelOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbLoad = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRun = New System.Windows.Forms.ToolStripButton()
        Me.tsbStop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditor = New System.Windows.Forms.ToolStripButton()
        Me.tsbRed = New System.Windows.Forms.ToolStripButton()
        Me.tsbGreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.rtbHidden = New System.Windows.Forms.RichTextBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'SerialPort1
        '
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(26, 67)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(1, 1)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.UseWaitCursor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RichTextBox1.Location = New System.Drawing.Point(1, 53)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.RichTextBox1.Size = New System.Drawing.Size(460, 488)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.WordWrap = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 552)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(461, 22)
        Me.StatusStrip1.Stretch = False
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.TabStop = True
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(4, 17)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem, Me.HelpToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(461, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadTextFileToolStripMenuItem, Me.tsmSaveToPac, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'LoadTextFileToolStripMenuItem
        '
        Me.LoadTextFileToolStripMenuItem.Image = My.Resources.Resources.text_find1
        Me.LoadTextFileToolStripMenuItem.Name = "LoadTextFileToolStripMenuItem"
        Me.LoadTextFileToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.LoadTextFileToolStripMenuItem.Text = "Load Text File"
        '
        'tsmSaveToPac
        '
        Me.tsmSaveToPac.Image = My.Resources.Resources.save_as
        Me.tsmSaveToPac.Name = "tsmSaveToPac"
        Me.tsmSaveToPac.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSaveToPac.Size = New System.Drawing.Size(154, 22)
        Me.tsmSaveToPac.Text = "Save As"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(151, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.exiticon
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRun, Me.tsmStop, Me.ToolStripSeparator2, Me.tsmOpenOutputWindow})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.HelpToolStripMenuItem.Text = "DI-159"
        '
        'tsmRun
        '
        Me.tsmRun.Image = My.Resources.Resources.media_play
        Me.tsmRun.Name = "tsmRun"
        Me.tsmRun.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmRun.Size = New System.Drawing.Size(191, 22)
        Me.tsmRun.Text = "Run"
        '
        'tsmStop
        '
        Me.tsmStop.CheckOnClick = True
        Me.tsmStop.Enabled = False
        Me.tsmStop.Image = My.Resources.Resources.media_stop_red
        Me.tsmStop.Name = "tsmStop"
        Me.tsmStop.Size = New System.Drawing.Size(191, 22)
        Me.tsmStop.Text = "Stop"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(188, 6)
        '
        'tsmOpenOutputWindow
        '
        Me.tsmOpenOutputWindow.Name = "tsmOpenOutputWindow"
        Me.tsmOpenOutputWindow.Size = New System.Drawing.Size(191, 22)
        Me.tsmOpenOutputWindow.Text = "Open Output Window"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewHelpToolStripMenuItem, Me.tsmSampleCode, Me.ToolStripSeparator4, Me.tsmAbout})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(47, 20)
        Me.HelpToolStripMenuItem1.Text = " Help"
        '
        'ViewHelpToolStripMenuItem
        '
        Me.ViewHelpToolStripMenuItem.Name = "ViewHelpToolStripMenuItem"
        Me.ViewHelpToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ViewHelpToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ViewHelpToolStripMenuItem.Text = "View Help"
        '
        'tsmSampleCode
        '
        Me.tsmSampleCode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoilerPlateCodeToolStripMenuItem, Me.Ex2GenPurposeLEDToolStripMenuItem, Me.Ex3FlashBothLEDsToolStripMenuItem, Me.Ex4ToolStripMenuItem, Me.Ex5BASICsBitwiseExpressionToolStripMenuItem, Me.Ex6CreateASquareWaveToolStripMenuItem, Me.Ex7ChannelOutputToolStripMenuItem})
        Me.tsmSampleCode.Enabled = False
        Me.tsmSampleCode.Name = "tsmSampleCode"
        Me.tsmSampleCode.ShowShortcutKeys = False
        Me.tsmSampleCode.Size = New System.Drawing.Size(200, 22)
        Me.tsmSampleCode.Text = "Sample PLC Code"
        '
        'BoilerPlateCodeToolStripMenuItem
        '
        Me.BoilerPlateCodeToolStripMenuItem.Name = "BoilerPlateCodeToolStripMenuItem"
        Me.BoilerPlateCodeToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.BoilerPlateCodeToolStripMenuItem.Text = "Ex.1 Boilerplate code"
        '
        'Ex2GenPurposeLEDToolStripMenuItem
        '
        Me.Ex2GenPurposeLEDToolStripMenuItem.Name = "Ex2GenPurposeLEDToolStripMenuItem"
        Me.Ex2GenPurposeLEDToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.Ex2GenPurposeLEDToolStripMenuItem.Text = "Ex.2 Gen-Purpose LED"
        '
        'Ex3FlashBothLEDsToolStripMenuItem
        '
        Me.Ex3FlashBothLEDsToolStripMenuItem.Name = "Ex3FlashBothLEDsToolStripMenuItem"
        Me.Ex3FlashBothLEDsToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.Ex3FlashBothLEDsToolStripMenuItem.Text = "Ex.3 Flash both LEDs"
        '
        'Ex4ToolStripMenuItem
        '
        Me.Ex4ToolStripMenuItem.Name = "Ex4ToolStripMenuItem"
        Me.Ex4ToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.Ex4ToolStripMenuItem.Text = "Ex.4 Flash both LEDs and DOs"
        '
        'Ex5BASICsBitwiseExpressionToolStripMenuItem
        '
        Me.Ex5BASICsBitwiseExpressionToolStripMenuItem.Name = "Ex5BASICsBitwiseExpressionToolStripMenuItem"
        Me.Ex5BASICsBitwiseExpressionToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.Ex5BASICsBitwiseExpressionToolStripMenuItem.Text = "Ex.5 BASIC's Bitwise expression"
        '
        'Ex6CreateASquareWaveToolStripMenuItem
        '
        Me.Ex6CreateASquareWaveToolStripMenuItem.Name = "Ex6CreateASquareWaveToolStripMenuItem"
        Me.Ex6CreateASquareWaveToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.Ex6CreateASquareWaveToolStripMenuItem.Text = "Ex.6 Create a Square wave"
        '
        'Ex7ChannelOutputToolStripMenuItem
        '
        Me.Ex7ChannelOutputToolStripMenuItem.Name = "Ex7ChannelOutputToolStripMenuItem"
        Me.Ex7ChannelOutputToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.Ex7ChannelOutputToolStripMenuItem.Text = "Ex.7 Channel Output"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(197, 6)
        '
        'tsmAbout
        '
        Me.tsmAbout.Name = "tsmAbout"
        Me.tsmAbout.Size = New System.Drawing.Size(200, 22)
        Me.tsmAbout.Text = "About PRIBERO Terminal"
        '
        'OpenFileDialog1
        '
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLoad, Me.tsbSave, Me.ToolStripSeparator1, Me.tsbRun, Me.tsbStop, Me.ToolStripSeparator3, Me.tsbClear, Me.tsbEditor, Me.tsbRed, Me.tsbGreen, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(461, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbLoad
        '
        Me.tsbLoad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLoad.Image = My.Resources.Resources.text_find
        Me.tsbLoad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLoad.Name = "tsbLoad"
        Me.tsbLoad.Size = New System.Drawing.Size(23, 22)
        Me.tsbLoad.Text = "Load"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = My.Resources.Resources.save_as
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(23, 22)
        Me.tsbSave.Text = "Save Program To txt File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbRun
        '
        Me.tsbRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRun.Image = My.Resources.Resources.media_play
        Me.tsbRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRun.Name = "tsbRun"
        Me.tsbRun.Size = New System.Drawing.Size(23, 22)
        Me.tsbRun.Text = "Run"
        Me.tsbRun.ToolTipText = "Run"
        '
        'tsbStop
        '
        Me.tsbStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStop.Enabled = False
        Me.tsbStop.Image = My.Resources.Resources.media_stop_red
        Me.tsbStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStop.Name = "tsbStop"
        Me.tsbStop.Size = New System.Drawing.Size(23, 22)
        Me.tsbStop.Text = "Stop"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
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
        'tsbEditor
        '
        Me.tsbEditor.BackColor = System.Drawing.SystemColors.Control
        Me.tsbEditor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditor.Image = My.Resources.Resources.document_edit
        Me.tsbEditor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditor.Name = "tsbEditor"
        Me.tsbEditor.Size = New System.Drawing.Size(23, 22)
        Me.tsbEditor.Text = "Editor"
        '
        'tsbRed
        '
        Me.tsbRed.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRed.Enabled = False
        Me.tsbRed.Image = My.Resources.Resources.nav_plain_red
        Me.tsbRed.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRed.Name = "tsbRed"
        Me.tsbRed.Size = New System.Drawing.Size(23, 22)
        Me.tsbRed.Text = "ToolStripButton1"
        Me.tsbRed.Visible = False
        '
        'tsbGreen
        '
        Me.tsbGreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGreen.Enabled = False
        Me.tsbGreen.Image = My.Resources.Resources.nav_plain_green
        Me.tsbGreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGreen.Name = "tsbGreen"
        Me.tsbGreen.Size = New System.Drawing.Size(23, 22)
        Me.tsbGreen.Text = "ToolStripButton1"
        Me.tsbGreen.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.document_up
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.Visible = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.CreatePrompt = True
        Me.SaveFileDialog1.DefaultExt = "csv"
        Me.SaveFileDialog1.FileName = "DI-159 Data.csv"
        Me.SaveFileDialog1.Filter = "CSV Files|*.csv"
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.CreatePrompt = True
        Me.SaveFileDialog2.DefaultExt = "txt"
        Me.SaveFileDialog2.FileName = "DI-159 Code"
        Me.SaveFileDialog2.Filter = "TXT Files|*.txt"
        '
        'rtbHidden
        '
        Me.rtbHidden.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbHidden.Cursor = System.Windows.Forms.Cursors.Default
        Me.rtbHidden.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbHidden.Location = New System.Drawing.Point(1, 53)
        Me.rtbHidden.Margin = New System.Windows.Forms.Padding(4)
        Me.rtbHidden.Name = "rtbHidden"
        Me.rtbHidden.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.rtbHidden.Size = New System.Drawing.Size(460, 488)
        Me.rtbHidden.TabIndex = 5
        Me.rtbHidden.Text = ""
        Me.rtbHidden.Visible = False
        Me.rtbHidden.WordWrap = False
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "DI159-plc.chm"
        '
        'frmTerminal
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(461, 574)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.rtbHidden)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(440, 401)
        Me.Name = "frmTerminal"
        Me.Text = "PRIBERO Terminal"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadTextFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLoad As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRed As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSampleCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents BoilerPlateCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveToPac As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Ex2GenPurposeLEDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ex3FlashBothLEDsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ex4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ex5BASICsBitwiseExpressionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ex6CreateASquareWaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbHidden As System.Windows.Forms.RichTextBox
    Friend WithEvents tsbEditor As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Ex7ChannelOutputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOpenOutputWindow As System.Windows.Forms.ToolStripMenuItem

End Class
