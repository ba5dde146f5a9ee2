' The main window's other buttons, and the pages that Help and the About box open.
Public Class WindowTests
    Inherits TestSupport

    ' Logs saves the log before showing it, so it shows what the drop did.
    <Test()> _
    Public Sub DropAddsFilesCheckedRefusesASecondOfTheSameNameAndLogsShowsThem()
        Dim oMain As frmMain = StartMainWindow()
        Dim sFiles() As String = {MakeFile("A/ONE.TXT", "1"), MakeFile("A/TWO.TXT", "2")}

        Drop(oMain, sFiles)
        ' one.txt from folder B shares ONE.TXT's name apart from case, so it is refused with one
        ' message and the list keeps only the first drop.
        Drop(oMain, MakeFile("B/one.txt", "other"))

        Assert.AreEqual(sFiles, Texts(oMain.chklDroppedFiles.Items))
        ' Dropped files arrive checked.
        Assert.AreEqual(2, oMain.chklDroppedFiles.CheckedItems.Count)
        Assert.AreEqual(New String() {"'ONE.TXT' already exists.  Can only drop one file with the same name."}, Messages)

        ' Logs saves the log before showing it, so the file read next already contains the drop.
        oMain.btnLogs.PerformClick()
        Dim oLog As Xml.XmlDocument = Log()
        ' All five log sections are present even though nothing was searched, replaced or deleted.
        Assert.AreEqual(5, oLog.DocumentElement.ChildNodes.Count)
        ' FileAdded entries follow the drop order.
        Assert.AreEqual(sFiles, oLog.SelectNodes("/FileReplacer/FilesAdded/FileAdded").Cast(Of Xml.XmlNode)().Select(Function(n) n.InnerText).ToArray())
    End Sub

    <Test()> _
    Public Sub UncheckAllThenCheckAll()
        Dim oMain As frmMain = StartMainWindow()
        Drop(oMain, MakeFile("ONE.TXT", "1"), MakeFile("TWO.TXT", "2"))

        oMain.btnUncheckAll.PerformClick()
        Assert.AreEqual(0, oMain.chklDroppedFiles.CheckedItems.Count)
        oMain.btnCheckAll.PerformClick()
        Assert.AreEqual(2, oMain.chklDroppedFiles.CheckedItems.Count)
    End Sub

    <Test()> _
    Public Sub ClearCheckedKeepsUncheckedFilesThenClearAllEmptiesBothLists()
        Dim oMain As frmMain = StartMainWindow()
        Dim sKept As String = MakeFile("TWO.TXT", "2")
        ' TWO.TXT is unchecked, so the search looks only for ONE.TXT and THREE.TXT, which gives
        ' two found files.
        Drop(oMain, MakeFile("ONE.TXT", "1"), sKept, MakeFile("THREE.TXT", "3"))
        oMain.chklDroppedFiles.SetItemChecked(1, False)
        oMain.txtFolder.Text = Work
        oMain.btnSearch.PerformClick()
        Assert.AreEqual(2, oMain.chklFoundFiles.Items.Count)

        ' Clear Checked removes the checked added files and also empties the found list.
        oMain.btnClearChecked.PerformClick()
        Assert.AreEqual(New String() {sKept}, Texts(oMain.chklDroppedFiles.Items))
        Assert.AreEqual(0, oMain.chklDroppedFiles.CheckedItems.Count)
        Assert.AreEqual(0, oMain.chklFoundFiles.Items.Count)

        ' Everything is checked and searched again so that both lists hold items before Clear All.
        oMain.btnCheckAll.PerformClick()
        oMain.btnSearch.PerformClick()
        oMain.btnClearAll.PerformClick()
        Assert.AreEqual(0, oMain.chklDroppedFiles.Items.Count)
        Assert.AreEqual(0, oMain.chklFoundFiles.Items.Count)
    End Sub

    ' Cancel is clicked, and answered Yes, when the search reaches its third folder.
    <Test()> _
    Public Sub CancelStopsARunningSearch()
        Dim oMain As frmMain = StartMainWindow()
        ' Ten subfolders give the search enough folders to be interrupted partway through.
        For i As Integer = 1 To 10
            MakeFile("TREE/" & i & "/NOTE.TXT", "old")
        Next
        Drop(oMain, MakeFile("NOTE.TXT", "new"))
        oMain.txtFolder.Text = Path.Combine(Work, "TREE")
        Dim iFolders As Integer = 0
        ' The handler counts each change of the folder label during the search and clicks Cancel
        ' on the third change, after queuing Yes for the confirmation box.
        AddHandler oMain.lblFolder.TextChanged, Sub()
                                                    iFolders += 1
                                                    If iFolders = 3 Then Answer("Yes") : oMain.btnCancel.PerformClick()
                                                End Sub

        oMain.btnSearch.PerformClick()

        ' The confirmation comes first, then the count of files found before the search stopped,
        ' here one.
        Assert.AreEqual(New String() {"Are you sure you want to cancel?", "Found 1 files."}, Messages)
        Assert.IsTrue(oMain.btnSearch.Enabled)
        ' After the cancel, Search is enabled again and Cancel is hidden.
        Assert.IsFalse(oMain.btnCancel.Visible)
    End Sub

    <Test()> _
    Public Sub SettingsSavedByCloseComeBackAtStart()
        Dim oMain As frmMain = StartMainWindow()
        Dim sFiles() As String = {MakeFile("ONE.TXT", "1"), MakeFile("TWO.TXT", "2")}
        Drop(oMain, sFiles)
        oMain.chklDroppedFiles.SetItemChecked(0, False)
        oMain.txtFolder.Text = Work
        oMain.chkFolder.Checked = False
        ' Close saves the folder, the subfolder flag and the added files with their checked flags;
        ' a fresh window reads them back when it starts.
        oMain.btnClose.PerformClick()

        Dim oAgain As frmMain = StartMainWindow()

        Assert.AreEqual(Work, oAgain.txtFolder.Text)
        Assert.IsFalse(oAgain.chkFolder.Checked)
        Assert.AreEqual(sFiles, Texts(oAgain.chklDroppedFiles.Items))
        ' Only the second file comes back checked, as it was when the window closed.
        Assert.AreEqual(New String() {sFiles(1)}, Texts(oAgain.chklDroppedFiles.CheckedItems))
    End Sub

    <Test()> _
    Public Sub BrowseFillsTheFolderBoxWithTheChosenFolder()
        Dim oMain As frmMain = StartMainWindow()
        ' The dialog opens on Work, and the timer clicks OK on it, so Work becomes the chosen
        ' folder.
        oMain.fldrStart.SelectedPath = Work
        Answer("OK")

        oMain.btnBrowse.PerformClick()

        Assert.AreEqual(Work, oMain.txtFolder.Text)
    End Sub

    <Test()> _
    Public Sub HelpAndEulaPagesLieWhereTheCodeLooks()
        ' Help looks for Readme.html beside the program's assembly.
        Assert.IsTrue(File.Exists(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Readme.html")))

        Dim oAbout As New fmAbout
        oAbout.Show()
        ' The EULA link's first link holds a path to an existing file.
        Assert.IsTrue(File.Exists(oAbout.lnkEula.Links(0).LinkData))
    End Sub

End Class
