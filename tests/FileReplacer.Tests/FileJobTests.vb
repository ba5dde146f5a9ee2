' Search, Replace and Delete from the window. TREE holds NOTE.TXT, SUB/note.txt and OTHER.TXT;
' the added file ADD/NOTE.TXT lies outside it.
Public Class FileJobTests
    Inherits TestSupport

    ''' <summary>
    ''' The window under test, built anew for each test after the base class's SetUpWork has made
    ''' the temporary folder.
    ''' </summary>
    Private mMain As frmMain
    ''' <summary>
    ''' The two files whose names match the added file, one at TREE's top and one a folder below;
    ''' OTHER.TXT never matches.
    ''' </summary>
    Private mTop As String
    Private mSub As String

    <SetUp()> _
    Public Sub SetUpTree()
        mTop = MakeFile("TREE/NOTE.TXT", "old")
        mSub = MakeFile("TREE/SUB/note.txt", "old")
        MakeFile("TREE/OTHER.TXT", "other")
        ' The window has to exist before Drop, because Drop raises the drop event on it.
        mMain = StartMainWindow()
        ' ADD/NOTE.TXT holds "new", and Replace copies that content over each found file.
        Drop(mMain, MakeFile("ADD/NOTE.TXT", "new"))
        mMain.txtFolder.Text = Path.Combine(Work, "TREE")
    End Sub

    ''' <summary>
    ''' The checkbox decides whether the search also goes into subfolders.
    ''' </summary>
    Private Sub Search(ByVal p_bSubFolders As Boolean)
        mMain.chkFolder.Checked = p_bSubFolders
        mMain.btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' Found paths as the list holds them, top file first in these tests.
    ''' </summary>
    Private Function Found() As String()
        Return Texts(mMain.chklFoundFiles.Items)
    End Function

    ''' <summary>
    ''' Returns whichever of the two matching files is not the given one, so a test can pick a file
    ''' by list position and still check the other.
    ''' </summary>
    Private Function Other(ByVal p_sFound As String) As String
        Return IIf(p_sFound = mTop, mSub, mTop)
    End Function

    <Test()> _
    Public Sub SearchFindsCheckedAddedFilesInSubFoldersOnlyWhenAsked()
        ' Without subfolders only TREE/NOTE.TXT is found; with them SUB/note.txt is found as well,
        ' although its name differs in case.
        Search(False)
        Assert.AreEqual(New String() {mTop}, Found())

        Search(True)
        Assert.AreEqual(New String() {mTop, mSub}, Found())
        ' Each successful search adds one "Found n files." message.
        Assert.AreEqual(New String() {"Found 1 files.", "Found 2 files."}, Messages)

        ' With the only added file unchecked, the search leaves the earlier two results and shows
        ' no message.
        mMain.chklDroppedFiles.SetItemChecked(0, False)
        Search(True)
        Assert.AreEqual(2, mMain.chklFoundFiles.Items.Count)
        Assert.AreEqual(2, Messages.Count)
    End Sub

    <Test()> _
    Public Sub SearchRefusesEmptyOrMissingFolder()
        Search(True)
        ' A folder box holding only a space counts as empty.
        mMain.txtFolder.Text = " "
        Search(True)
        mMain.txtFolder.Text = Path.Combine(Work, "MISSING")
        Search(True)

        Assert.AreEqual(New String() {"Found 2 files.", "Please enter initial path for the search.", _
            mMain.txtFolder.Text & " doesn't exists.  Please enter the valid path"}, Messages)
        ' Neither refused search clears the results of the first one.
        Assert.AreEqual(2, mMain.chklFoundFiles.Items.Count)
    End Sub

    <Test()> _
    Public Sub ReplaceAllCopiesAddedFileOverEveryFoundFile()
        Search(True)
        mMain.btnReplaceAll.PerformClick()

        Assert.AreEqual("new", File.ReadAllText(mTop))
        Assert.AreEqual("new", File.ReadAllText(mSub))
        ' Replaced files leave the found list.
        Assert.AreEqual(0, mMain.chklFoundFiles.Items.Count)
        Assert.AreEqual("Replaced 2 files.", Messages.Last())
    End Sub

    <Test()> _
    Public Sub ReplaceCheckedLeavesUncheckedFoundFile()
        Search(True)
        Dim sLeft As String = Found()(0)
        ' The unchecked file keeps its "old" content and stays listed, while the checked one is
        ' replaced and removed.
        mMain.chklFoundFiles.SetItemChecked(0, False)
        mMain.btnReplaceChecked.PerformClick()

        Assert.AreEqual(New String() {sLeft}, Found())
        Assert.AreEqual("old", File.ReadAllText(sLeft))
        Assert.AreEqual("new", File.ReadAllText(Other(sLeft)))
        Assert.AreEqual("Replaced 1 files.", Messages.Last())
    End Sub

    <Test()> _
    Public Sub DeleteAllDeletesOnlyWhenAnsweredYes()
        Search(True)
        ' Delete All asks first; the queued "No" answers that question and nothing is deleted.
        Answer("No")
        mMain.btnDeleteAll.PerformClick()
        Assert.IsTrue(File.Exists(mTop) And File.Exists(mSub))

        Answer("Yes")
        mMain.btnDeleteAll.PerformClick()
        Assert.IsFalse(File.Exists(mTop) Or File.Exists(mSub))
        ' OTHER.TXT survives because its name never matched the added file.
        Assert.IsTrue(File.Exists(Path.Combine(Work, "TREE/OTHER.TXT")))
        Assert.AreEqual("Deleted 2 files.", Messages.Last())
        Assert.AreEqual(0, mMain.chklFoundFiles.Items.Count)
    End Sub

    <Test()> _
    Public Sub DeleteCheckedDeletesCheckedFoundFilesWhenAnsweredYes()
        Search(True)
        Dim sLeft As String = Found()(1)
        mMain.chklFoundFiles.SetItemChecked(1, False)
        Answer("No")
        ' "No" leaves both files listed; the "Yes" that follows deletes only the checked file.
        mMain.btnDeleteChecked.PerformClick()
        Assert.AreEqual(2, mMain.chklFoundFiles.Items.Count)

        Answer("Yes")
        mMain.btnDeleteChecked.PerformClick()
        Assert.IsTrue(File.Exists(sLeft))
        Assert.IsFalse(File.Exists(Other(sLeft)))
        Assert.AreEqual(New String() {sLeft}, Found())
        Assert.AreEqual("Deleted 1 files.", Messages.Last())
    End Sub

End Class
