' Starting the program, closing it, and the trial that guards it.
Public Class StartTests
    Inherits TestSupport

    <Test()> _
    Public Sub StartCreatesLogAndShowsDemoNotice()
        ' Starting the window writes FileReplacer.xml into the current folder, which is Work.
        Dim oMain As frmMain = StartMainWindow()

        Assert.AreEqual("FileReplacer", Log().DocumentElement.Name)
        ' The base class set the trial's first use to today, so the window shows the demo notice
        ' and keeps Search enabled.
        Assert.IsTrue(oMain.lblDemo.Visible)
        Assert.AreEqual("This is a demo version.", oMain.lblDemo.Text)
        Assert.IsTrue(oMain.btnSearch.Enabled)
    End Sub

    <Test()> _
    Public Sub CloseSavesSettingsAndLogThenLeavesStatusWindow()
        Dim oMain As frmMain = StartMainWindow()
        Dim sKept As String = MakeFile("A\KEPT.TXT", "kept")
        Dim sUnchecked As String = MakeFile("B\SKIPPED.TXT", "skipped")
        oMain.txtFolder.Text = Work
        oMain.chkFolder.Checked = False
        Drop(oMain, sKept, sUnchecked)
        ' The second added file is unchecked so that the two saved checked flags differ.
        oMain.chklDroppedFiles.SetItemChecked(1, False)

        ' Close stores the folder, the subfolder flag, the number of added files, and each file's
        ' path and checked flag under names numbered from 0.
        oMain.btnClose.PerformClick()

        Dim oSettings As Dictionary(Of String, Object) = ReadValues(Registry.CurrentUser, SettingsKey)
        Assert.AreEqual(Work, oSettings("Folder"))
        Assert.AreEqual("False", oSettings("SubFolder").ToString())
        Assert.AreEqual(2, CInt(oSettings("AddedFileCount")))
        Assert.AreEqual(sKept, oSettings("AddedFile0"))
        Assert.AreEqual(sUnchecked, oSettings("AddedFile1"))
        ' The checked flags are compared through their text.
        Assert.AreEqual("True", oSettings("AddedFileChecked0").ToString())
        Assert.AreEqual("False", oSettings("AddedFileChecked1").ToString())

        Dim sSections As New List(Of String)
        For Each oSection As Xml.XmlNode In Log().DocumentElement.ChildNodes
            sSections.Add(oSection.Name)
        Next
        ' The saved log has these five sections, in this order.
        Assert.AreEqual(New String() {"FilesAdded", "FilesReplaced", "FilesFound", "FilesDeleted", "Errors"}, sSections)

        ' The main window is hidden and the status window is the only visible form left.
        Assert.IsFalse(oMain.Visible)
        Dim oShown = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        Assert.AreEqual(1, oShown.Count)
        Assert.IsInstanceOf(Of fmStatus)(oShown(0))
    End Sub

    <Test()> _
    Public Sub ExpiredTrialDisablesSearchAndReplace()
        ' Eight days back puts the trial's first use far enough in the past for this test to
        ' expect it expired.
        SetTrialStart(DateTime.Today.AddDays(-8))

        Dim oMain As frmMain = StartMainWindow()

        Assert.AreEqual("Your demo version has expired.", oMain.lblDemo.Text)
        ' Expiry turns off Search and both Replace buttons.
        Assert.IsFalse(oMain.btnSearch.Enabled)
        Assert.IsFalse(oMain.btnReplaceAll.Enabled)
        Assert.IsFalse(oMain.btnReplaceChecked.Enabled)
    End Sub

End Class
