' About dialog that shows the product version, a link to a EULA file beside the executable, a
' website link and a button for serial entry. Load stores each link's target in its LinkData, and
' the click handlers pass that value to Process.Start. The serial form is created on first use and
' then reused.
Imports System.Diagnostics

Public Class fmAbout

    Private fmSerial As fmSerial

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub fmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & Application.ProductVersion
        Dim sPath As String = Application.StartupPath
        sPath &= "\EULA.HTML"
        lnkEula.Links.Clear()
        ' The link spans the whole label text, and its data is the full file path, so clicking
        ' opens the file with its default handler.
        lnkEula.Links.Add(0, lnkEula.Text.Length, sPath)
        lnkWebSite.Links.Clear()
        ' The label's own text is the target, so it must be a usable address.
        lnkWebSite.Links.Add(0, lnkWebSite.Text.Length, lnkWebSite.Text)
    End Sub

    Private Sub lnkEula_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEula.LinkClicked
        Process.Start(e.Link.LinkData)
    End Sub

    Private Sub btnSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSerial.Click
        ' ShowDialog does not dispose a form on close, so the same instance can be shown again.
        If fmSerial Is Nothing Then
            fmSerial = New fmSerial
        End If
        fmSerial.ShowDialog()
    End Sub

    Private Sub lnkWebSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start(e.Link.LinkData)
    End Sub

    Private Sub lnkWebSite_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebSite.LinkClicked
        Process.Start(e.Link.LinkData)
    End Sub
End Class
