Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents fldrStart As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnLogs As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUncheckAll As System.Windows.Forms.Button
    Friend WithEvents btnCheckAll As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnClearChecked As System.Windows.Forms.Button
    Friend WithEvents chklDroppedFiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Progress As System.Windows.Forms.ProgressBar
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents chkFolder As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteChecked As System.Windows.Forms.Button
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnReplaceChecked As System.Windows.Forms.Button
    Friend WithEvents btnReplaceAll As System.Windows.Forms.Button
    Friend WithEvents chklFoundFiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblDemo As System.Windows.Forms.Label
    Friend WithEvents dgDroppedFiles As System.Windows.Forms.OpenFileDialog

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkWebSite = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.fldrStart = New System.Windows.Forms.FolderBrowserDialog
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnAbout = New System.Windows.Forms.Button
        Me.btnLogs = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnUncheckAll = New System.Windows.Forms.Button
        Me.btnCheckAll = New System.Windows.Forms.Button
        Me.btnClearAll = New System.Windows.Forms.Button
        Me.btnClearChecked = New System.Windows.Forms.Button
        Me.chklDroppedFiles = New System.Windows.Forms.CheckedListBox
        Me.lblFolder = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Progress = New System.Windows.Forms.ProgressBar
        Me.txtFolder = New System.Windows.Forms.TextBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.chkFolder = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnDeleteChecked = New System.Windows.Forms.Button
        Me.btnDeleteAll = New System.Windows.Forms.Button
        Me.btnReplaceChecked = New System.Windows.Forms.Button
        Me.btnReplaceAll = New System.Windows.Forms.Button
        Me.chklFoundFiles = New System.Windows.Forms.CheckedListBox
        Me.lblDemo = New System.Windows.Forms.Label
        Me.dgDroppedFiles = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.NavajoWhite
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.NavajoWhite
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(40, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 28)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "F i l e  R e p l a c e r"
        '
        'lnkWebSite
        '
        Me.lnkWebSite.BackColor = System.Drawing.Color.NavajoWhite
        Me.lnkWebSite.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkWebSite.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkWebSite.Location = New System.Drawing.Point(42, 35)
        Me.lnkWebSite.Name = "lnkWebSite"
        Me.lnkWebSite.Size = New System.Drawing.Size(104, 18)
        Me.lnkWebSite.TabIndex = 10
        Me.lnkWebSite.TabStop = True
        Me.lnkWebSite.Text = "www.filetools.example"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.NavajoWhite
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(248, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(359, 32)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "From Windows Explorer just drag and drop files anywhere on this form or double cl" & _
        "ick on any empty space on the form to open file dialog."
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClose.Location = New System.Drawing.Point(536, 472)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        '
        'fldrStart
        '
        Me.fldrStart.ShowNewFolderButton = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Location = New System.Drawing.Point(456, 472)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 7
        Me.btnHelp.Text = "Help"
        '
        'btnAbout
        '
        Me.btnAbout.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnAbout.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAbout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAbout.Location = New System.Drawing.Point(16, 472)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.TabIndex = 9
        Me.btnAbout.Text = "About"
        '
        'btnLogs
        '
        Me.btnLogs.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnLogs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLogs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLogs.Location = New System.Drawing.Point(376, 472)
        Me.btnLogs.Name = "btnLogs"
        Me.btnLogs.TabIndex = 8
        Me.btnLogs.Text = "Logs"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.NavajoWhite
        Me.GroupBox1.Controls.Add(Me.btnUncheckAll)
        Me.GroupBox1.Controls.Add(Me.btnCheckAll)
        Me.GroupBox1.Controls.Add(Me.btnClearAll)
        Me.GroupBox1.Controls.Add(Me.btnClearChecked)
        Me.GroupBox1.Controls.Add(Me.chklDroppedFiles)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 136)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Added Files"
        '
        'btnUncheckAll
        '
        Me.btnUncheckAll.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnUncheckAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUncheckAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUncheckAll.Location = New System.Drawing.Point(488, 104)
        Me.btnUncheckAll.Name = "btnUncheckAll"
        Me.btnUncheckAll.Size = New System.Drawing.Size(104, 23)
        Me.btnUncheckAll.TabIndex = 14
        Me.btnUncheckAll.Text = "Uncheck All"
        '
        'btnCheckAll
        '
        Me.btnCheckAll.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnCheckAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCheckAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCheckAll.Location = New System.Drawing.Point(488, 80)
        Me.btnCheckAll.Name = "btnCheckAll"
        Me.btnCheckAll.Size = New System.Drawing.Size(104, 23)
        Me.btnCheckAll.TabIndex = 13
        Me.btnCheckAll.Text = "Check All"
        '
        'btnClearAll
        '
        Me.btnClearAll.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnClearAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearAll.Location = New System.Drawing.Point(488, 16)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(104, 23)
        Me.btnClearAll.TabIndex = 11
        Me.btnClearAll.Text = "Clear All"
        '
        'btnClearChecked
        '
        Me.btnClearChecked.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnClearChecked.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearChecked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearChecked.Location = New System.Drawing.Point(488, 40)
        Me.btnClearChecked.Name = "btnClearChecked"
        Me.btnClearChecked.Size = New System.Drawing.Size(104, 23)
        Me.btnClearChecked.TabIndex = 12
        Me.btnClearChecked.Text = "Clear Checked"
        '
        'chklDroppedFiles
        '
        Me.chklDroppedFiles.AllowDrop = True
        Me.chklDroppedFiles.CheckOnClick = True
        Me.chklDroppedFiles.HorizontalScrollbar = True
        Me.chklDroppedFiles.Location = New System.Drawing.Point(8, 16)
        Me.chklDroppedFiles.Name = "chklDroppedFiles"
        Me.chklDroppedFiles.Size = New System.Drawing.Size(472, 109)
        Me.chklDroppedFiles.TabIndex = 1
        Me.chklDroppedFiles.TabStop = False
        '
        'lblFolder
        '
        Me.lblFolder.AutoSize = True
        Me.lblFolder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFolder.Location = New System.Drawing.Point(8, 272)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(58, 16)
        Me.lblFolder.TabIndex = 26
        Me.lblFolder.Text = "Searching:"
        Me.lblFolder.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(496, 288)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(464, 216)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(22, 20)
        Me.btnBrowse.TabIndex = 16
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(8, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 16)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Search in the following folder:"
        '
        'Progress
        '
        Me.Progress.Location = New System.Drawing.Point(8, 288)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(480, 23)
        Me.Progress.TabIndex = 24
        Me.Progress.Visible = False
        '
        'txtFolder
        '
        Me.txtFolder.Location = New System.Drawing.Point(8, 216)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.Size = New System.Drawing.Size(456, 20)
        Me.txtFolder.TabIndex = 15
        Me.txtFolder.Text = "C:\Documents and Settings"
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSearch.Location = New System.Drawing.Point(496, 208)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(104, 40)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "Search Checked Added Files"
        '
        'chkFolder
        '
        Me.chkFolder.Checked = True
        Me.chkFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFolder.Location = New System.Drawing.Point(8, 240)
        Me.chkFolder.Name = "chkFolder"
        Me.chkFolder.Size = New System.Drawing.Size(128, 24)
        Me.chkFolder.TabIndex = 22
        Me.chkFolder.Text = "Include sub folders?"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.NavajoWhite
        Me.GroupBox3.Controls.Add(Me.btnDeleteChecked)
        Me.GroupBox3.Controls.Add(Me.btnDeleteAll)
        Me.GroupBox3.Controls.Add(Me.btnReplaceChecked)
        Me.GroupBox3.Controls.Add(Me.btnReplaceAll)
        Me.GroupBox3.Controls.Add(Me.chklFoundFiles)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(8, 320)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(600, 144)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Search Result"
        '
        'btnDeleteChecked
        '
        Me.btnDeleteChecked.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnDeleteChecked.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeleteChecked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDeleteChecked.Location = New System.Drawing.Point(488, 104)
        Me.btnDeleteChecked.Name = "btnDeleteChecked"
        Me.btnDeleteChecked.Size = New System.Drawing.Size(104, 23)
        Me.btnDeleteChecked.TabIndex = 5
        Me.btnDeleteChecked.Text = "Delete Checked"
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDeleteAll.Location = New System.Drawing.Point(488, 80)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(104, 23)
        Me.btnDeleteAll.TabIndex = 4
        Me.btnDeleteAll.Text = "Delete All"
        '
        'btnReplaceChecked
        '
        Me.btnReplaceChecked.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnReplaceChecked.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReplaceChecked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReplaceChecked.Location = New System.Drawing.Point(488, 40)
        Me.btnReplaceChecked.Name = "btnReplaceChecked"
        Me.btnReplaceChecked.Size = New System.Drawing.Size(104, 23)
        Me.btnReplaceChecked.TabIndex = 3
        Me.btnReplaceChecked.Text = "Replace Checked"
        '
        'btnReplaceAll
        '
        Me.btnReplaceAll.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnReplaceAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReplaceAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReplaceAll.Location = New System.Drawing.Point(488, 16)
        Me.btnReplaceAll.Name = "btnReplaceAll"
        Me.btnReplaceAll.Size = New System.Drawing.Size(104, 23)
        Me.btnReplaceAll.TabIndex = 2
        Me.btnReplaceAll.Text = "Replace All"
        '
        'chklFoundFiles
        '
        Me.chklFoundFiles.AllowDrop = True
        Me.chklFoundFiles.CheckOnClick = True
        Me.chklFoundFiles.HorizontalScrollbar = True
        Me.chklFoundFiles.Location = New System.Drawing.Point(8, 16)
        Me.chklFoundFiles.Name = "chklFoundFiles"
        Me.chklFoundFiles.Size = New System.Drawing.Size(472, 109)
        Me.chklFoundFiles.TabIndex = 6
        Me.chklFoundFiles.TabStop = False
        '
        'lblDemo
        '
        Me.lblDemo.AutoSize = True
        Me.lblDemo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDemo.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemo.Location = New System.Drawing.Point(181, 241)
        Me.lblDemo.Name = "lblDemo"
        Me.lblDemo.Size = New System.Drawing.Size(218, 28)
        Me.lblDemo.TabIndex = 28
        Me.lblDemo.Text = "This is a demo version."
        Me.lblDemo.Visible = False
        '
        'dgDroppedFiles
        '
        Me.dgDroppedFiles.AddExtension = False
        Me.dgDroppedFiles.DefaultExt = "*.*"
        Me.dgDroppedFiles.Filter = "All Files(*.*)|*.*"
        Me.dgDroppedFiles.Multiselect = True
        Me.dgDroppedFiles.Title = "Select Files"
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(618, 504)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDemo)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Progress)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.chkFolder)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lnkWebSite)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnLogs)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Replacer"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
