Partial Class fmSerial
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtBox5 As System.Windows.Forms.TextBox
    Friend WithEvents txtBox4 As System.Windows.Forms.TextBox
    Friend WithEvents txtBox3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fmSerial))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBox1 = New System.Windows.Forms.TextBox
        Me.txtBox5 = New System.Windows.Forms.TextBox
        Me.txtBox4 = New System.Windows.Forms.TextBox
        Me.txtBox3 = New System.Windows.Forms.TextBox
        Me.txtBox2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkWebSite = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(248, 128)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(168, 128)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(16, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Please enter the serial number in the following boxes."
        '
        'txtBox1
        '
        Me.txtBox1.BackColor = System.Drawing.SystemColors.Info
        Me.txtBox1.Location = New System.Drawing.Point(8, 96)
        Me.txtBox1.MaxLength = 4
        Me.txtBox1.Name = "txtBox1"
        Me.txtBox1.Size = New System.Drawing.Size(48, 20)
        Me.txtBox1.TabIndex = 0
        Me.txtBox1.Text = ""
        '
        'txtBox5
        '
        Me.txtBox5.BackColor = System.Drawing.SystemColors.Info
        Me.txtBox5.Location = New System.Drawing.Point(264, 96)
        Me.txtBox5.MaxLength = 5
        Me.txtBox5.Name = "txtBox5"
        Me.txtBox5.Size = New System.Drawing.Size(48, 20)
        Me.txtBox5.TabIndex = 4
        Me.txtBox5.Text = ""
        '
        'txtBox4
        '
        Me.txtBox4.BackColor = System.Drawing.SystemColors.Info
        Me.txtBox4.Location = New System.Drawing.Point(200, 96)
        Me.txtBox4.MaxLength = 5
        Me.txtBox4.Name = "txtBox4"
        Me.txtBox4.Size = New System.Drawing.Size(48, 20)
        Me.txtBox4.TabIndex = 3
        Me.txtBox4.Text = ""
        '
        'txtBox3
        '
        Me.txtBox3.BackColor = System.Drawing.SystemColors.Info
        Me.txtBox3.Location = New System.Drawing.Point(136, 96)
        Me.txtBox3.MaxLength = 5
        Me.txtBox3.Name = "txtBox3"
        Me.txtBox3.Size = New System.Drawing.Size(48, 20)
        Me.txtBox3.TabIndex = 2
        Me.txtBox3.Text = ""
        '
        'txtBox2
        '
        Me.txtBox2.BackColor = System.Drawing.SystemColors.Info
        Me.txtBox2.Location = New System.Drawing.Point(72, 96)
        Me.txtBox2.MaxLength = 4
        Me.txtBox2.Name = "txtBox2"
        Me.txtBox2.Size = New System.Drawing.Size(48, 20)
        Me.txtBox2.TabIndex = 1
        Me.txtBox2.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(58, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 26)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(122, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 26)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "-"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(186, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 26)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(252, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 26)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "-"
        '
        'lnkWebSite
        '
        Me.lnkWebSite.BackColor = System.Drawing.Color.NavajoWhite
        Me.lnkWebSite.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkWebSite.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkWebSite.Location = New System.Drawing.Point(48, 32)
        Me.lnkWebSite.Name = "lnkWebSite"
        Me.lnkWebSite.Size = New System.Drawing.Size(104, 18)
        Me.lnkWebSite.TabIndex = 19
        Me.lnkWebSite.TabStop = True
        Me.lnkWebSite.Text = "www.bravivex.com"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.NavajoWhite
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(48, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(190, 28)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "F i l e  R e p l a c e r"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.NavajoWhite
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'fmSerial
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(322, 160)
        Me.ControlBox = False
        Me.Controls.Add(Me.lnkWebSite)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtBox2)
        Me.Controls.Add(Me.txtBox3)
        Me.Controls.Add(Me.txtBox4)
        Me.Controls.Add(Me.txtBox5)
        Me.Controls.Add(Me.txtBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "fmSerial"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serial Number"
        Me.ResumeLayout(False)

    End Sub
End Class
