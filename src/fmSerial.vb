' Lets the user enter a five-part serial number, checks it and stores it in the local-machine
' registry under the application's key. On load, the stored value is split into five text boxes at
' fixed offsets. If no value is stored, or it has the wrong length, a DEMO default is used
' instead. OK joins the boxes with hyphens, validates the result through CUtility and writes it
' back. Each box moves focus onward once it holds a full group.
Imports Microsoft.Win32

Public Class fmSerial
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Application.EnableVisualStyles()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim reg As RegistryKey
        ' The boxes are joined as 4-4-5-5-5 character groups, the same layout fmSerial_Load splits
        ' apart, so a complete entry is 27 characters long.
        Dim serial As String = String.Format("{0}-{1}-{2}-{3}-{4}", txtBox1.Text, txtBox2.Text, _
                                       txtBox3.Text, txtBox4.Text, txtBox5.Text)
        If CUtility.IsSerialNumberValid(serial) = False Then
            CUtility.ShowMsg("Serial number you entered is not valid.  Please try again.", MsgBoxStyle.Exclamation)
            Return
        End If


        ' The key is opened for writing and created when missing, so the first save also works on
        ' a machine where the key does not exist yet.
        reg = Registry.LocalMachine.OpenSubKey("Software\Bravivex\FileReplacer", True)
        If reg Is Nothing Then
            reg = Registry.LocalMachine.CreateSubKey("Software\Bravivex\FileReplacer")
        End If
        reg.SetValue("SerialNo", serial)
        reg.Close()

        CUtility.ShowMsg("Serial number has been updated.", MsgBoxStyle.Information)
        Me.Close()

    End Sub

    Private Sub fmSerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lnkWebSite.Links.Clear()
        ' A single link spans the whole label text and carries that text as its data, which
        ' lnkWebSite_LinkClicked hands to Process.Start.
        lnkWebSite.Links.Add(0, lnkWebSite.Text.Length, lnkWebSite.Text)

        Dim reg As RegistryKey
        reg = Registry.LocalMachine.OpenSubKey("Software\Bravivex\FileReplacer", True)
        If reg Is Nothing Then
            reg = Registry.LocalMachine.CreateSubKey("Software\Bravivex\FileReplacer")
        End If
        Dim serial As String = CStr(reg.GetValue("SerialNo", "DEMO-0000-00000-00000-00000"))
        If serial Is Nothing Then serial = "DEMO-0000-00000-00000-00000"
        ' The length check keeps the Substring calls below in range. The offsets 0, 5, 10, 16 and
        ' 22 skip the hyphens at positions 4, 9, 15 and 21.
        If serial.Length <> "DEMO-0000-00000-00000-00000".Length Then serial = "DEMO-0000-00000-00000-00000"
        reg.Close()

        txtBox1.Text = serial.Substring(0, 4)
        txtBox2.Text = serial.Substring(5, 4)
        txtBox3.Text = serial.Substring(10, 5)
        txtBox4.Text = serial.Substring(16, 5)
        txtBox5.Text = serial.Substring(22, 5)
    End Sub

    Private Sub lnkWebSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebSite.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData)
    End Sub

    Private Sub txtBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox1.TextChanged
        ' The thresholds match the group widths: boxes 1 and 2 advance at 4 characters, boxes 3 to
        ' 5 at 5, and the last one moves focus to OK.
        If txtBox1.Text.Length > 3 Then
            txtBox2.Focus()
        End If
    End Sub

    Private Sub txtBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox2.TextChanged
        If txtBox2.Text.Length > 3 Then
            txtBox3.Focus()
        End If
    End Sub

    Private Sub txtBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox3.TextChanged
        If txtBox3.Text.Length > 4 Then
            txtBox4.Focus()
        End If
    End Sub

    Private Sub txtBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox4.TextChanged
        If txtBox4.Text.Length > 4 Then
            txtBox5.Focus()
        End If
    End Sub

    Private Sub txtBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox5.TextChanged
        If txtBox5.Text.Length > 4 Then
            btnOK.Focus()
        End If
    End Sub
End Class
