' The command line, run as a separate process of the built program in the test's folder. It
' upper-cases what it is given, so the folders and files named here are spelled in capitals.
Public Class CommandLineTests
    Inherits TestSupport

    Private Function Run(ByVal p_sArguments As String) As Xml.XmlDocument
        Dim oStart As New Diagnostics.ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FileReplacer.exe"), p_sArguments)
        oStart.UseShellExecute = False
        oStart.WorkingDirectory = Work
        Dim oProcess As Diagnostics.Process = Diagnostics.Process.Start(oStart)
        Assert.IsTrue(oProcess.WaitForExit(60000))
        Return Log()
    End Function

    <Test()> _
    Public Sub ReplaceSearchesSubFoldersAndLogs()
        Dim sTopFile As String = MakeFile("TREE/NOTE.TXT", "old")
        Dim sSubFile As String = MakeFile("TREE/SUB/note.txt", "old")
        MakeFile("NOTE.TXT", "new")

        Dim oLog As Xml.XmlDocument = Run("/S /F TREE /R NOTE.TXT")

        Assert.AreEqual("new", File.ReadAllText(sTopFile))
        Assert.AreEqual("new", File.ReadAllText(sSubFile))
        Assert.AreEqual(2, oLog.SelectNodes("/FileReplacer/FilesFound/FileFound").Count)
        Assert.AreEqual(2, oLog.SelectNodes("/FileReplacer/FilesReplaced/FileReplaced").Count)
        ' Beside the log and NOTE.TXT no file was made.
        Assert.AreEqual(2, Directory.GetFiles(Work).Length)

        ' The letters END in a name before the last argument's end cut no argument short.
        Dim sSendFile As String = MakeFile("TREE/SEND.TXT", "old")
        MakeFile("SEND.TXT", "new")
        Run("/R SEND.TXT /F TREE")
        Assert.AreEqual("new", File.ReadAllText(sSendFile))
    End Sub

    <Test()> _
    Public Sub DeleteWithoutSubFoldersDeletesTopFilesOnlyAndLogs()
        Dim sTopFile As String = MakeFile("TREE/NOTE.TXT", "old")
        Dim sSubFile As String = MakeFile("TREE/SUB/NOTE.TXT", "old")

        Dim oLog As Xml.XmlDocument = Run("/F TREE /D NOTE.TXT")

        Assert.IsFalse(File.Exists(sTopFile))
        Assert.IsTrue(File.Exists(sSubFile))
        Assert.AreEqual(1, oLog.SelectNodes("/FileReplacer/FilesDeleted/FileDeleted").Count)
    End Sub

    <Test()> _
    Public Sub MissingFolderLeavesItsErrorInTheLog()
        Dim oLog As Xml.XmlDocument = Run("/F MISSING /R NOTE.TXT")

        Assert.That(oLog.SelectSingleNode("/FileReplacer/Errors").InnerText, Does.Contain("MISSING doesn't exists."))
    End Sub

End Class
