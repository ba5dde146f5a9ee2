' The About box and the serial-number dialog. No test enters a serial number that passes the check.
Public Class AboutTests
    Inherits TestSupport

    <Test()> _
    Public Sub AboutShowsTheProgramVersion()
        ' The About box is shown before its label is read.
        Dim oAbout As New fmAbout
        oAbout.Show()

        ' The expected text comes from the informational version of the assembly that holds
        ' frmMain, so the label must show that exact string after "Version ".
        Dim sVersion As String = GetType(frmMain).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False)(0).InformationalVersion
        Assert.AreEqual("Version " & sVersion, oAbout.lblVersion.Text)
        ' The version string also has to carry no "+" suffix.
        StringAssert.DoesNotContain("+", sVersion)
    End Sub

    <Test()> _
    Public Sub SerialDialogShowsDemoNumberAndStoresNoInvalidOne()
        Dim oSerial As New fmSerial
        oSerial.Show()
        ' The five boxes open holding the demo serial number, and OK below submits it unchanged.
        Assert.AreEqual(New String() {"DEMO", "0000", "00000", "00000", "00000"}, _
            New String() {oSerial.txtBox1.Text, oSerial.txtBox2.Text, oSerial.txtBox3.Text, oSerial.txtBox4.Text, oSerial.txtBox5.Text})

        ' Submitting the demo number brings up the invalid-serial message box, which the
        ' base-class timer records and closes, and the dialog stays open.
        oSerial.btnOK.PerformClick()
        Assert.AreEqual(New String() {"Serial number you entered is not valid.  Please try again."}, Messages)
        Assert.IsTrue(oSerial.Visible)

        oSerial.btnCancel.PerformClick()
        Assert.IsFalse(oSerial.Visible)
        ' After Cancel, no SerialNo value has been written and the program still counts itself a
        ' demo.
        Assert.IsFalse(ReadValues(Registry.LocalMachine, SettingsKey).ContainsKey("SerialNo"))
        Assert.IsTrue(CUtility.IsItDemoVersion())
    End Sub

End Class
