<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DuplicateFinder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DuplicateFinder))
        Me.lb = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AnalysisWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.boxLarge = New System.Windows.Forms.CheckBox()
        Me.btnBrowseFile = New DevComponents.DotNetBar.ButtonX()
        Me.btnBrowse = New DevComponents.DotNetBar.ButtonX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnViewR = New DevComponents.DotNetBar.ButtonX()
        Me.btnDeleteR = New DevComponents.DotNetBar.ButtonX()
        Me.btnViewL = New DevComponents.DotNetBar.ButtonX()
        Me.btnDeleteL = New DevComponents.DotNetBar.ButtonX()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CancelScanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPictures = New System.Windows.Forms.RadioButton()
        Me.btnMusic = New System.Windows.Forms.RadioButton()
        Me.btnAllFiles = New System.Windows.Forms.RadioButton()
        Me.boxChecksum = New System.Windows.Forms.RadioButton()
        Me.btnSpecify = New System.Windows.Forms.RadioButton()
        Me.btnDuplicates = New System.Windows.Forms.RadioButton()
        Me.pnlMode = New System.Windows.Forms.Panel()
        Me.btnSwitchToPathSelection = New DevComponents.DotNetBar.ButtonX()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHash = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.pnlSettings = New System.Windows.Forms.Panel()
        Me.btnScan = New DevComponents.DotNetBar.ButtonX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.pnlResults = New System.Windows.Forms.Panel()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlMode.SuspendLayout()
        Me.pnlSettings.SuspendLayout()
        Me.pnlResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'lb
        '
        Me.lb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb.BackColor = System.Drawing.Color.White
        Me.lb.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lb.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb.ForeColor = System.Drawing.Color.Black
        Me.lb.FullRowSelect = True
        Me.lb.GridLines = True
        Me.lb.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lb.HideSelection = False
        Me.lb.Location = New System.Drawing.Point(12, 33)
        Me.lb.Name = "lb"
        Me.lb.Size = New System.Drawing.Size(541, 200)
        Me.lb.TabIndex = 15
        Me.lb.UseCompatibleStateImageBehavior = False
        Me.lb.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 266
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 252
        '
        'boxLarge
        '
        Me.boxLarge.AutoSize = True
        Me.boxLarge.Location = New System.Drawing.Point(7, 79)
        Me.boxLarge.Name = "boxLarge"
        Me.boxLarge.Size = New System.Drawing.Size(138, 17)
        Me.boxLarge.TabIndex = 3
        Me.boxLarge.Text = "Exclude +100MiB files"
        Me.ToolTip1.SetToolTip(Me.boxLarge, "Large files can take a long time to scan")
        Me.boxLarge.UseVisualStyleBackColor = True
        '
        'btnBrowseFile
        '
        Me.btnBrowseFile.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBrowseFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseFile.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnBrowseFile.Location = New System.Drawing.Point(529, 95)
        Me.btnBrowseFile.Name = "btnBrowseFile"
        Me.btnBrowseFile.Size = New System.Drawing.Size(25, 25)
        Me.btnBrowseFile.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnBrowseFile.TabIndex = 9
        Me.btnBrowseFile.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnBrowseFile, "Select a folder to scan")
        '
        'btnBrowse
        '
        Me.btnBrowse.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnBrowse.Location = New System.Drawing.Point(533, 44)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(25, 25)
        Me.btnBrowse.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnBrowse.TabIndex = 6
        Me.btnBrowse.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnBrowse, "Select a folder to scan")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.btnViewR)
        Me.Panel2.Controls.Add(Me.btnDeleteR)
        Me.Panel2.Controls.Add(Me.btnViewL)
        Me.Panel2.Controls.Add(Me.btnDeleteL)
        Me.Panel2.Controls.Add(Me.lb)
        Me.Panel2.Controls.Add(Me.MenuStrip1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(565, 273)
        Me.Panel2.TabIndex = 67
        '
        'btnViewR
        '
        Me.btnViewR.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnViewR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewR.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnViewR.Location = New System.Drawing.Point(324, 240)
        Me.btnViewR.Name = "btnViewR"
        Me.btnViewR.Size = New System.Drawing.Size(145, 23)
        Me.btnViewR.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnViewR.TabIndex = 19
        Me.btnViewR.Text = "Open Containing Folder"
        '
        'btnDeleteR
        '
        Me.btnDeleteR.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDeleteR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteR.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnDeleteR.Location = New System.Drawing.Point(475, 240)
        Me.btnDeleteR.Name = "btnDeleteR"
        Me.btnDeleteR.Size = New System.Drawing.Size(78, 23)
        Me.btnDeleteR.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnDeleteR.TabIndex = 18
        Me.btnDeleteR.Text = "Delete File"
        '
        'btnViewL
        '
        Me.btnViewL.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnViewL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnViewL.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnViewL.Location = New System.Drawing.Point(96, 240)
        Me.btnViewL.Name = "btnViewL"
        Me.btnViewL.Size = New System.Drawing.Size(145, 23)
        Me.btnViewL.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnViewL.TabIndex = 17
        Me.btnViewL.Text = "Open Containing Folder"
        '
        'btnDeleteL
        '
        Me.btnDeleteL.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDeleteL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteL.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnDeleteL.Location = New System.Drawing.Point(12, 240)
        Me.btnDeleteL.Name = "btnDeleteL"
        Me.btnDeleteL.Size = New System.Drawing.Size(78, 23)
        Me.btnDeleteL.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnDeleteL.TabIndex = 16
        Me.btnDeleteL.Text = "Delete File"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelScanToolStripMenuItem, Me.ExportResultsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(565, 24)
        Me.MenuStrip1.TabIndex = 20
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CancelScanToolStripMenuItem
        '
        Me.CancelScanToolStripMenuItem.Name = "CancelScanToolStripMenuItem"
        Me.CancelScanToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.CancelScanToolStripMenuItem.Text = "Cancel"
        '
        'ExportResultsToolStripMenuItem
        '
        Me.ExportResultsToolStripMenuItem.Enabled = False
        Me.ExportResultsToolStripMenuItem.Name = "ExportResultsToolStripMenuItem"
        Me.ExportResultsToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.ExportResultsToolStripMenuItem.Text = "Export Results"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.boxLarge)
        Me.GroupBox1.Controls.Add(Me.btnPictures)
        Me.GroupBox1.Controls.Add(Me.btnMusic)
        Me.GroupBox1.Controls.Add(Me.btnAllFiles)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(511, 113)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Scan Settings"
        '
        'btnPictures
        '
        Me.btnPictures.AutoSize = True
        Me.btnPictures.Location = New System.Drawing.Point(7, 53)
        Me.btnPictures.Name = "btnPictures"
        Me.btnPictures.Size = New System.Drawing.Size(107, 17)
        Me.btnPictures.TabIndex = 2
        Me.btnPictures.Text = "Scan image files"
        Me.btnPictures.UseVisualStyleBackColor = True
        '
        'btnMusic
        '
        Me.btnMusic.AutoSize = True
        Me.btnMusic.Location = New System.Drawing.Point(7, 36)
        Me.btnMusic.Name = "btnMusic"
        Me.btnMusic.Size = New System.Drawing.Size(105, 17)
        Me.btnMusic.TabIndex = 1
        Me.btnMusic.Text = "Scan music files"
        Me.btnMusic.UseVisualStyleBackColor = True
        '
        'btnAllFiles
        '
        Me.btnAllFiles.AutoSize = True
        Me.btnAllFiles.Checked = True
        Me.btnAllFiles.Location = New System.Drawing.Point(7, 19)
        Me.btnAllFiles.Name = "btnAllFiles"
        Me.btnAllFiles.Size = New System.Drawing.Size(88, 17)
        Me.btnAllFiles.TabIndex = 0
        Me.btnAllFiles.TabStop = True
        Me.btnAllFiles.Text = "Scan all files"
        Me.btnAllFiles.UseVisualStyleBackColor = True
        '
        'boxChecksum
        '
        Me.boxChecksum.AutoSize = True
        Me.boxChecksum.Location = New System.Drawing.Point(17, 130)
        Me.boxChecksum.Name = "boxChecksum"
        Me.boxChecksum.Size = New System.Drawing.Size(135, 19)
        Me.boxChecksum.TabIndex = 2
        Me.boxChecksum.Text = "Specify an MD5 hash"
        Me.boxChecksum.UseVisualStyleBackColor = True
        '
        'btnSpecify
        '
        Me.btnSpecify.AutoSize = True
        Me.btnSpecify.Location = New System.Drawing.Point(17, 51)
        Me.btnSpecify.Name = "btnSpecify"
        Me.btnSpecify.Size = New System.Drawing.Size(142, 19)
        Me.btnSpecify.TabIndex = 1
        Me.btnSpecify.Text = "Specify a file to match"
        Me.btnSpecify.UseVisualStyleBackColor = True
        '
        'btnDuplicates
        '
        Me.btnDuplicates.AutoSize = True
        Me.btnDuplicates.Checked = True
        Me.btnDuplicates.Location = New System.Drawing.Point(17, 17)
        Me.btnDuplicates.Name = "btnDuplicates"
        Me.btnDuplicates.Size = New System.Drawing.Size(171, 19)
        Me.btnDuplicates.TabIndex = 0
        Me.btnDuplicates.TabStop = True
        Me.btnDuplicates.Text = "Find matching files globally"
        Me.btnDuplicates.UseVisualStyleBackColor = True
        '
        'pnlMode
        '
        Me.pnlMode.BackColor = System.Drawing.Color.White
        Me.pnlMode.Controls.Add(Me.btnSwitchToPathSelection)
        Me.pnlMode.Controls.Add(Me.Label4)
        Me.pnlMode.Controls.Add(Me.txtHash)
        Me.pnlMode.Controls.Add(Me.Label3)
        Me.pnlMode.Controls.Add(Me.txtFilePath)
        Me.pnlMode.Controls.Add(Me.btnBrowseFile)
        Me.pnlMode.Controls.Add(Me.boxChecksum)
        Me.pnlMode.Controls.Add(Me.btnSpecify)
        Me.pnlMode.Controls.Add(Me.btnDuplicates)
        Me.pnlMode.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMode.Location = New System.Drawing.Point(13, 13)
        Me.pnlMode.Name = "pnlMode"
        Me.pnlMode.Size = New System.Drawing.Size(565, 258)
        Me.pnlMode.TabIndex = 68
        '
        'btnSwitchToPathSelection
        '
        Me.btnSwitchToPathSelection.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSwitchToPathSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSwitchToPathSelection.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnSwitchToPathSelection.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSwitchToPathSelection.Location = New System.Drawing.Point(400, 220)
        Me.btnSwitchToPathSelection.Name = "btnSwitchToPathSelection"
        Me.btnSwitchToPathSelection.Size = New System.Drawing.Size(154, 25)
        Me.btnSwitchToPathSelection.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnSwitchToPathSelection.TabIndex = 10
        Me.btnSwitchToPathSelection.Text = "Next"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 15)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Enter an MD5 hash to match"
        '
        'txtHash
        '
        Me.txtHash.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHash.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHash.Location = New System.Drawing.Point(34, 174)
        Me.txtHash.Name = "txtHash"
        Me.txtHash.Size = New System.Drawing.Size(489, 25)
        Me.txtHash.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 15)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Select a file to match"
        '
        'txtFilePath
        '
        Me.txtFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilePath.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilePath.Location = New System.Drawing.Point(34, 95)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(489, 25)
        Me.txtFilePath.TabIndex = 10
        '
        'pnlSettings
        '
        Me.pnlSettings.BackColor = System.Drawing.Color.White
        Me.pnlSettings.Controls.Add(Me.btnScan)
        Me.pnlSettings.Controls.Add(Me.GroupBox1)
        Me.pnlSettings.Controls.Add(Me.Label1)
        Me.pnlSettings.Controls.Add(Me.txtPath)
        Me.pnlSettings.Controls.Add(Me.btnBrowse)
        Me.pnlSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSettings.Location = New System.Drawing.Point(584, 13)
        Me.pnlSettings.Name = "pnlSettings"
        Me.pnlSettings.Size = New System.Drawing.Size(565, 258)
        Me.pnlSettings.TabIndex = 69
        '
        'btnScan
        '
        Me.btnScan.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnScan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScan.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnScan.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScan.Location = New System.Drawing.Point(386, 220)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(172, 25)
        Me.btnScan.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnScan.TabIndex = 9
        Me.btnScan.Text = "Scan for duplicates"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Select a path to scan"
        '
        'txtPath
        '
        Me.txtPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPath.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPath.Location = New System.Drawing.Point(16, 44)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(511, 25)
        Me.txtPath.TabIndex = 7
        Me.txtPath.Text = "C:\"
        '
        'pnlResults
        '
        Me.pnlResults.Controls.Add(Me.Panel2)
        Me.pnlResults.Location = New System.Drawing.Point(13, 277)
        Me.pnlResults.Name = "pnlResults"
        Me.pnlResults.Size = New System.Drawing.Size(565, 273)
        Me.pnlResults.TabIndex = 70
        '
        'DuplicateFinder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1161, 563)
        Me.Controls.Add(Me.pnlResults)
        Me.Controls.Add(Me.pnlSettings)
        Me.Controls.Add(Me.pnlMode)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "DuplicateFinder"
        Me.Text = "DuplicateFinder"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlMode.ResumeLayout(False)
        Me.pnlMode.PerformLayout()
        Me.pnlSettings.ResumeLayout(False)
        Me.pnlSettings.PerformLayout()
        Me.pnlResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lb As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents AnalysisWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents boxLarge As System.Windows.Forms.CheckBox
    Friend WithEvents btnPictures As System.Windows.Forms.RadioButton
    Friend WithEvents btnMusic As System.Windows.Forms.RadioButton
    Friend WithEvents btnAllFiles As System.Windows.Forms.RadioButton
    Friend WithEvents boxChecksum As System.Windows.Forms.RadioButton
    Friend WithEvents btnSpecify As System.Windows.Forms.RadioButton
    Friend WithEvents btnDuplicates As System.Windows.Forms.RadioButton
    Friend WithEvents pnlMode As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtHash As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseFile As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlSettings As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSwitchToPathSelection As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnScan As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlResults As System.Windows.Forms.Panel
    Friend WithEvents btnViewL As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDeleteL As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnViewR As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDeleteR As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CancelScanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportResultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
