' The main window's other buttons, and the pages that Help and the About box open.
Public Class WindowTests
    Inherits TestSupport

    <Test()> _
    Public Sub LogsSavesTheLogAndShowsIt()
        Dim oMain As frmMain = StartMainWindow()
        Dim sAdded As String = MakeFile("ADD/NOTE.TXT", "new")
        Drop(oMain, sAdded)

        oMain.btnLogs.PerformClick()

        Dim oLog As Xml.XmlDocument = Log()
        Assert.AreEqual(5, oLog.DocumentElement.ChildNodes.Count)
        Assert.AreEqual(sAdded, oLog.SelectSingleNode("/FileReplacer/FilesAdded/FileAdded").InnerText)
    End Sub

    <Test()> _
    Public Sub HelpAndEulaPagesLieWhereTheCodeLooks()
        Assert.IsTrue(File.Exists(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Readme.html")))

        Dim oAbout As New fmAbout
        oAbout.Show()
        Assert.IsTrue(File.Exists(oAbout.lnkEula.Links(0).LinkData))
    End Sub

End Class
