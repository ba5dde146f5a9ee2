' Runs a file-replacement tool either as a Windows form or, when given command-line switches,
' without showing any window. It collects source files that are dropped, picked or named on the
' command line, searches a folder tree for files with the same names, and then overwrites or
' deletes those matches. Main must call IsSilentMode first, because that creates the XML log and
' the five section elements every logging method appends to; AddAllNodes attaches those sections
' and saves the log. The shared list marFiles holds upper-cased bare names during a search, and
' full paths of found files during replace and delete. The mbBusy flag is set by Disable and
' cleared by Enable or Cancel, and the long loops poll it while calling Application.DoEvents so
' that a Cancel click can get through.
Imports System.Xml
Imports System.IO
Imports Microsoft.Win32
Imports DemoWare.DemoWare

Public Class frmMain

    ' Windows Form Designer generated code
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        '-----------------------------------------------------------------
        'This call is required for XP style. Without this the app will still work
        'however at times it appears that App is disabled and still functional.
        '-----------------------------------------------------------------
        System.Windows.Forms.Application.EnableVisualStyles()

    End Sub

    ''' <summary>
    ''' Created on first use in btnClose_Click and then reused for later calls.
    ''' </summary>
    Private fmStatus As fmStatus
    ''' <summary>
    ''' Created on first use in btnAbout_Click and shown modally each time, so one instance serves
    ''' every click.
    ''' </summary>
    Private fmAbout As fmAbout

    'This variable determines whether report is over
    Private mbBusy As Boolean = False
    'This varible will not diplay any messages
    Private mbSilentMode As Boolean = False
    'Is this demo version?
    Private mbDemoVersion As Boolean = False
    ''' <summary>
    ''' Set only in CreateXMLFile, which runs before the form loads. frmMain_Load and btnAbout_Click
    ''' read it to disable the search and replace buttons.
    ''' </summary>
    Private mbDemoVersionExpired As Boolean = False
    ''' <summary>
    ''' Scratch list shared by the search, replace and delete steps; its contents mean different
    ''' things depending on which step filled it last, so each step clears and refills it before
    ''' use.
    ''' </summary>
    Private marFiles As ArrayList = New ArrayList
    ''' <summary>
    ''' Holds the run's log, which CreateXMLFile loads fresh from disk at startup and AddAllNodes
    ''' writes back.
    ''' </summary>
    Private mXmlDoc As New XmlDocument
    ''' <summary>
    ''' The new document has no root yet, so all five section fields start as Nothing. CreateXMLFile
    ''' must replace them with real elements before FindFile, WriteError or the replace and delete
    ''' steps append to them.
    ''' </summary>
    Private mXFilesFound As XmlNode = mXmlDoc.DocumentElement
    Private mXFilesReplaced As XmlNode = mXmlDoc.DocumentElement
    Private mXFilesErrors As XmlNode = mXmlDoc.DocumentElement
    Private mXFilesDropped As XmlNode = mXmlDoc.DocumentElement
    Private mXFilesDeleted As XmlNode = mXmlDoc.DocumentElement
    ''' <summary>
    ''' A relative name, so the log is written to and read from the process's current directory.
    ''' </summary>
    Private msXMLFileName As String = "FileReplacer.xml"

#Region "Controls"

    ''' <summary>
    ''' Both list boxes pass their drag events to the form's handlers, so a drop onto a list behaves
    ''' exactly like a drop onto the form.
    ''' </summary>
    Private Sub chklDroppedFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chklDroppedFiles.DragDrop
        Call frmMain_DragDrop(sender, e)
    End Sub

    Private Sub chklDroppedFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chklDroppedFiles.DragEnter
        Call frmMain_DragEnter(sender, e)
    End Sub

    Private Sub chklFoundFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chklFoundFiles.DragEnter
        Call frmMain_DragEnter(sender, e)
    End Sub

    Private Sub chklFoundFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chklFoundFiles.DragDrop
        Call frmMain_DragDrop(sender, e)
    End Sub

    ''' <summary>
    ''' Only the visible lists are emptied; the FilesAdded and FilesFound log sections keep what was
    ''' already recorded.
    ''' </summary>
    Private Sub btnClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearAll.Click

        chklDroppedFiles.Items.Clear()
        chklFoundFiles.Items.Clear()
    End Sub

#End Region

    ' This function will find file and put it in the listbox
    Private Function FindFile(ByVal p_sFolder As String) As String

        ' Each recursive call has its own Try, so an error in one folder, such as denied access,
        ' is logged and skips only that folder's subtree while the caller's loop over sibling
        ' folders carries on.
        Try

            'Write in the label for current folder here
            lblFolder.Text = "Searching: " & p_sFolder

            ' Returns at once once Cancel has cleared mbBusy. Every pending recursive call then
            ' hits this check on entry, so the whole walk unwinds quickly.
            If mbBusy = False Then
                Return ""
            End If

            Dim oDirInfo As DirectoryInfo = New DirectoryInfo(p_sFolder)
            Dim oFileInfo As FileInfo()
            Dim oDir As DirectoryInfo
            Dim oChildDir As DirectoryInfo()
            Dim i As Integer
            Dim j As Integer
            Dim oNode As XmlNode

            ' Only files directly in this folder are listed here; deeper folders are reached by
            ' the recursion below.
            oFileInfo = oDirInfo.GetFiles()

            ' Each file is compared against every name in marFiles. Search stores those names
            ' upper-cased by ReturnFilename, so this is a case-insensitive match on the bare name;
            ' for example, a checked source "D:\New\App.dll" finds "C:\Prog\APP.DLL".
            For i = 0 To oFileInfo.Length - 1
                For j = 0 To marFiles.Count - 1

                    If marFiles.Item(j).ToString.ToUpper = oFileInfo(i).Name.ToUpper Then

                        ' Path.Combine puts the folder's own separator between, and none after a
                        ' drive root: "C:\" and "A.TXT" give C:\A.TXT. Under Mono the top folder's
                        ' files then have a path that MONO_IOMAP need not map, even when relative.
                        ' The Replace collapses a doubled separator in the folder as typed; the
                        ' first character is kept out of it, so a share's leading \\ stays.
                        Dim sFoundFile As String = Path.Combine(p_sFolder, oFileInfo(i).Name)
                        sFoundFile = sFoundFile.Substring(0, 1) & sFoundFile.Substring(1).Replace("\\", "\")

                        ' Each match is added already checked, so a later "replace checked" or
                        ' "delete checked" action includes it unless the user unticks it.
                        chklFoundFiles.Items.Add(sFoundFile)
                        chklFoundFiles.SetItemChecked(chklFoundFiles.Items.Count - 1, True)
                        oNode = mXmlDoc.CreateNode(XmlNodeType.Element, "FileFound", "")
                        oNode.InnerText = sFoundFile
                        mXFilesFound.AppendChild(oNode)
                    End If
                Next
            Next

            ' The bar advances once per folder and wraps to zero at Maximum, so it shows ongoing
            ' activity rather than a real percentage.
            Progress.PerformStep()
            If Progress.Value >= Progress.Maximum Then
                Progress.Value = 0
            End If
            ' Lets queued clicks, Cancel among them, run in the middle of the walk; a Cancel click
            ' clears mbBusy, which the next recursive call sees.
            Application.DoEvents()

            oChildDir = oDirInfo.GetDirectories()

            ' Subfolders are listed even when recursion is off, but they are only visited when the
            ' subfolder box is ticked.
            If chkFolder.Checked = True Then
                For Each oDir In oChildDir
                    FindFile(oDir.FullName)
                Next
            End If

        Catch oExp As Exception
            WriteError(oExp.Message)
            If mbSilentMode = False Then
                CUtility.ShowMsg(oExp.Message, MsgBoxStyle.Information)
            End If
        End Try

    End Function

    ' Returns the file name only
    Private Function ReturnFilename(ByVal p_sFile As String) As String
        ' Takes the text after the last backslash or slash, trimmed and upper-cased. For example
        ' "c:\Dir\Abc.txt " gives "ABC.TXT". With neither LastIndexOfAny is -1 and the whole
        ' string is used.
        Return p_sFile.Substring( _
                    p_sFile.LastIndexOfAny("\/".ToCharArray) + 1, _
                    p_sFile.Length - p_sFile.LastIndexOfAny("\/".ToCharArray) - 1 _
              ).Trim.ToUpper
    End Function


#Region "File Replacer"

    ''' <summary>
    ''' Adds each path to the source list, checked, and logs it under FilesAdded. It refuses a
    ''' second file whose bare name matches one already listed, because a search matches by name
    ''' alone and two sources with one name would compete for the same targets.
    ''' </summary>
    Private Sub AddFilesToDroppedFiles(ByVal p_Files() As String)

        Dim bFound As Boolean = False
        Dim i As Integer
        Dim sFile As String
        Dim oNode As XmlNode

        ' A drag that carries no file list passes Nothing, which is ignored here.
        If p_Files Is Nothing Then
            Exit Sub
        End If

        For Each sFile In p_Files
            bFound = False

            ' The name check compares trimmed, upper-cased bare names, so "C:\a\X.dll" and
            ' "D:\b\x.DLL " count as duplicates. The loop does not stop at the first hit, so in
            ' non-silent mode one message appears per matching entry.
            For i = 0 To chklDroppedFiles.Items.Count - 1
                If ReturnFilename(sFile) = ReturnFilename(chklDroppedFiles.Items.Item(i)) Then
                    If mbSilentMode = False Then
                        CUtility.ShowMsg("'" & ReturnFilename(sFile) & "' already exists.  Can only drop one file with the same name.", MsgBoxStyle.Exclamation)
                    End If
                    bFound = True
                End If
            Next

            If bFound = False Then
                ' Paths are stored trimmed, which removes the padding left when the command-line
                ' parser turns quotes into spaces.
                chklDroppedFiles.Items.Add(sFile.Trim)
                chklDroppedFiles.SetItemChecked(chklDroppedFiles.Items.Count - 1, True)
                oNode = mXmlDoc.CreateNode(XmlNodeType.Element, "FileAdded", "")
                oNode.InnerText = sFile.Trim
                mXFilesDropped.AppendChild(oNode)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Drops are ignored while an operation is running, so the source list cannot change under the
    ''' running loops.
    ''' </summary>
    Private Sub frmMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop

        If mbBusy = True Then
            Exit Sub
        End If

        ' With autoconversion on, file-drop data arrives as an array of full paths; anything else
        ' yields Nothing.
        Dim arrfiles() As String = e.Data.GetData(DataFormats.FileDrop, True)
        AddFilesToDroppedFiles(arrfiles)
    End Sub


    ''' <summary>
    ''' Accepts any drag with the Move effect while idle; non-file data is filtered out later by the
    ''' Nothing check in AddFilesToDroppedFiles.
    ''' </summary>
    Private Sub frmMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter

        If mbBusy = True Then
            e.Effect = DragDropEffects.None
        Else
            e.Effect = DragDropEffects.Move
        End If

    End Sub

    ''' <summary>
    ''' Appending a node that is already in the tree moves it instead of copying it, so repeated
    ''' calls keep a single copy of each section, moved to the end in this fixed order. Save
    ''' overwrites the log file each time.
    ''' </summary>
    Private Sub AddAllNodes()
        mXmlDoc.DocumentElement.AppendChild(mXFilesDropped)
        mXmlDoc.DocumentElement.AppendChild(mXFilesReplaced)
        mXmlDoc.DocumentElement.AppendChild(mXFilesFound)
        mXmlDoc.DocumentElement.AppendChild(mXFilesDeleted)
        mXmlDoc.DocumentElement.AppendChild(mXFilesErrors)
        mXmlDoc.Save(msXMLFileName)
    End Sub

#End Region

#Region "Button Events"

    ''' <summary>
    ''' Stores the folder, the subfolder choice and each source path with its check state as
    ''' numbered values under the current user's key, creating the key if it does not exist.
    ''' </summary>
    Private Sub SaveStuffToRegistry()
        'Register key root
        Dim oParentKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Bravivex\FileReplacer", True)

        ' Whether regkey exist
        If oParentKey Is Nothing Then
            oParentKey = Registry.CurrentUser.CreateSubKey("Software\Bravivex\FileReplacer")
        End If

        oParentKey.SetValue("Folder", txtFolder.Text)
        oParentKey.SetValue("SubFolder", chkFolder.Checked)
        ' The count is saved so that LoadRegistryStuff reads only entries 0 to count-1.
        ' Higher-numbered entries left over from an earlier, longer list are never removed, but
        ' they are also never read.
        oParentKey.SetValue("AddedFileCount", chklDroppedFiles.Items.Count)

        Dim i As Integer
        For i = 0 To chklDroppedFiles.Items.Count - 1
            oParentKey.SetValue("AddedFile" & i, chklDroppedFiles.Items.Item(i))
        Next

        For i = 0 To chklDroppedFiles.Items.Count - 1
            ' Check states go into their own numbered values, "AddedFileChecked0" and so on, that
            ' line up by index with the "AddedFile" paths.
            oParentKey.SetValue("AddedFileChecked" & i, chklDroppedFiles.GetItemChecked(i))
        Next

        oParentKey.Close()

    End Sub

    ' This function will close the form
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Asks for confirmation only while an operation is running; an idle form closes without a
        ' prompt.
        If mbBusy = True Then
            If (CUtility.ShowMsg("Are you sure you want to Close?", MsgBoxStyle.YesNo) = MsgBoxResult.No) Then
                Exit Sub
            End If
        End If

        ' Clearing the flag makes any loop that is still running stop at its next check.
        mbBusy = False
        SaveStuffToRegistry()

        If fmStatus Is Nothing Then
            fmStatus = New fmStatus
        End If

        fmStatus.Show()
        Me.Hide()

        ' The log is saved last, after the form is hidden, so it includes everything recorded
        ' during the session.
        AddAllNodes()

    End Sub


    ''' <summary>
    ''' Checks the search folder: in interactive mode an empty or missing folder gets a dialog and
    ''' returns False, while in silent mode the same text goes to the Errors log section instead of
    ''' a dialog.
    ''' </summary>
    Private Function ValidFolder() As Boolean

        If txtFolder.Text.Trim() = "" Then
            If mbSilentMode = False Then
                CUtility.ShowMsg("Please enter initial path for the search.", MsgBoxStyle.Critical)
                Return False
            Else
                WriteError("Please enter initial path for the search.")
            End If
        End If
        ' The check uses the folder text as typed, not trimmed.
        Dim di As New IO.DirectoryInfo(txtFolder.Text)
        If di.Exists = False Then
            If mbSilentMode = False Then
                CUtility.ShowMsg(txtFolder.Text & _
                    " doesn't exists.  Please enter the valid path", _
                    MsgBoxStyle.OkOnly)
                Return False
            Else
                WriteError(txtFolder.Text & _
                    " doesn't exists.  Please enter the valid path")
            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Builds the name list from the checked source files and walks the folder tree for matches.
    ''' The found list is filled only by this method, so replace and delete act on what the last
    ''' search found.
    ''' </summary>
    Private Sub Search()

        If Me.ValidFolder = False Then
            Exit Sub
        End If

        ' Only checked source files take part, and only their bare upper-cased names are kept,
        ' since FindFile matches by name.
        marFiles.Clear()

        Dim oItem As Object
        For Each oItem In chklDroppedFiles.CheckedItems
            marFiles.Add(ReturnFilename(oItem.ToString))
        Next
        ' With nothing checked, the previous found list is left untouched and no message is shown.
        If marFiles.Count < 1 Then
            Exit Sub
        End If

        chklFoundFiles.Items.Clear()

        ' Disable sets mbBusy, without which FindFile returns at once; Enable must follow even
        ' after a cancel so the controls come back.
        Disable()
        FindFile(txtFolder.Text)
        Enable()

        ' The count is of list entries, so a file that matches two checked names is counted twice.
        Dim sMsg As String = String.Format("Found {0} files.", chklFoundFiles.Items.Count)
        If mbSilentMode = False Then
            CUtility.ShowMsg(sMsg, MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        Call Search()

    End Sub

    ''' <summary>
    ''' Only changes the check boxes of the source list, so the effect shows in the next search.
    ''' </summary>
    Private Sub btnCheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckAll.Click
        Dim i As Integer
        For i = 0 To chklDroppedFiles.Items.Count - 1
            chklDroppedFiles.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnUncheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUncheckAll.Click
        Dim i As Integer
        For i = 0 To chklDroppedFiles.Items.Count - 1
            chklDroppedFiles.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Only asks and clears mbBusy. The loop that is running stops at its next check after
    ''' DoEvents, and its caller then runs Enable and reports the partial count.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        If mbSilentMode = False Then
            If (CUtility.ShowMsg("Are you sure you want to cancel?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                mbBusy = False
            End If
        End If

    End Sub


    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        If fldrStart.ShowDialog() = DialogResult.OK Then
            txtFolder.Text = fldrStart.SelectedPath
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Overwrites any earlier log with an empty FileReplacer root and reloads it, so each run
    ''' starts a fresh log. The five sections are created detached and only join the tree in
    ''' AddAllNodes. It also records whether this is a demo build and whether its trial period has
    ''' run out.
    ''' </summary>
    Private Sub CreateXMLFile()
        Dim oWriter As New StreamWriter(msXMLFileName)
        oWriter.WriteLine("<?xml version=""1.0"" encoding=""utf-8"" ?>")
        oWriter.WriteLine("<FileReplacer/>")
        oWriter.Close()

        mXmlDoc.Load(msXMLFileName)

        mXFilesFound = mXmlDoc.CreateNode(XmlNodeType.Element, "FilesFound", "")
        mXFilesErrors = mXmlDoc.CreateNode(XmlNodeType.Element, "Errors", "")
        mXFilesDropped = mXmlDoc.CreateNode(XmlNodeType.Element, "FilesAdded", "")
        mXFilesReplaced = mXmlDoc.CreateNode(XmlNodeType.Element, "FilesReplaced", "")
        mXFilesDeleted = mXmlDoc.CreateNode(XmlNodeType.Element, "FilesDeleted", "")

        If CUtility.IsItDemoVersion() = True Then
            mbDemoVersion = True
            WriteError("This is a demo version of FileReplacer.")
            ' The expiry check is set to count 7 days; when Expired reports True, the flag makes
            ' the form disable searching and replacing and makes command-line mode stop before
            ' doing anything.
            Dim oStoreTheDemoWareKeyHere As New DemoWare.DemoWare

            oStoreTheDemoWareKeyHere.EncryptionKey = "YOUR_ENCRYPTION_KEY"
            oStoreTheDemoWareKeyHere.ExpirationType = DemoWare.DemoWare.Type.DAYS
            oStoreTheDemoWareKeyHere.Expires = 7
            If oStoreTheDemoWareKeyHere.Expired() = True Then
                mbDemoVersionExpired = True
            End If

        End If
        ' The demo label is shown only for demo builds; frmMain_Load changes its text if the trial
        ' has expired.
        lblDemo.Visible = mbDemoVersion
    End Sub

    ''' <summary>
    ''' Appends one Error element to the Errors section. Nothing reaches disk until AddAllNodes
    ''' saves.
    ''' </summary>
    Private Sub WriteError(ByVal p_sError As String)
        Dim oNode As XmlNode = mXmlDoc.CreateNode(XmlNodeType.Element, "Error", "")
        oNode.InnerText = p_sError
        mXFilesErrors.AppendChild(oNode)
    End Sub

    ''' <summary>
    ''' Called from Main before the form is shown. It sets up the log, then, if there are
    ''' command-line arguments, performs the requested search, replace and delete without a window.
    ''' It returns True when the form should not be shown.
    ''' </summary>
    Public Function IsSilentMode() As Boolean
        Dim ArrAllArguments() As String
        Dim LocationReplace As Integer
        Dim LocationFolder As Integer
        Dim LocationSubFolder As Integer
        Dim LocationDelete As Integer
        Dim FolderStartingPoint As Integer
        Dim FolderEnding As Integer
        Dim ReplaceStartingPoint As Integer
        Dim ReplaceEnding As Integer
        Dim DeleteStartingPoint As Integer
        Dim DeleteEnding As Integer
        Dim CommandEnd As String

        Dim FolderIndex As Integer
        Dim ReplaceIndex As Integer
        Dim DeleteIndex As Integer
        Dim arSwitches As SortedList
        Dim sReplace As String

        'Write log in xml file
        CreateXMLFile()

        Try
            ArrAllArguments = Environment.GetCommandLineArgs()
            ' The first element is the program itself, so a length of 1 means no switches, and the
            ' form then runs interactively.
            If ArrAllArguments.Length = 1 Then
                Return mbSilentMode
            End If

            ' From here on all messages go to the log, because every dialog is guarded by this
            ' flag; the only exception is the expiry notice just below.
            mbSilentMode = True
            If mbDemoVersionExpired = True Then
                Dim sMsg As String = ""
                sMsg &= "Demo version of FileReplacer has expired." & ControlChars.CrLf
                sMsg &= "If you want to use this product then please visit www.filetools.example." & ControlChars.CrLf
                sMsg &= "Thank you!"
                CUtility.ShowMsg(sMsg, MsgBoxStyle.Critical)
                ' Returns before AddAllNodes, so the log created above is left holding only its
                ' empty root.
                Return True
            End If

            ' Only the text after the program's own path is searched, and the appended END marks
            ' the end of the last switch's argument, so every switch has a following marker. With
            ' the command line X /F C:\A /R C:\B.TXT this gives " /F C:\A /R C:\B.TXTEND". /F sits
            ' at 1 and /R at 9, so the folder is the text from 3 up to 9, trimmed to C:\A. The /R
            ' list runs from 11 up to where END begins at 20, giving C:\B.TXT. Everything is
            ' upper-cased, so parsed paths come out in capitals.
            CommandEnd = Environment.CommandLine.Substring(Environment.CommandLine.IndexOf(ArrAllArguments(0)) _
                + ArrAllArguments(0).Length).ToUpper() & "END"
            LocationReplace = CommandEnd.IndexOf("/R")
            LocationFolder = CommandEnd.IndexOf("/F")
            LocationSubFolder = CommandEnd.IndexOf("/S")
            LocationDelete = CommandEnd.IndexOf("/D")

            'Sorting all the commands by their index.  So that error processing can be done easily
            arSwitches = New SortedList
            ' Each switch found is stored by its position, so the SortedList orders them as they
            ' appear on the command line, whatever order the user typed them in.
            If LocationReplace > -1 Then
                arSwitches.Add(CommandEnd.IndexOf("/R"), "/R") 'Replace,
            End If
            If LocationFolder > -1 Then
                arSwitches.Add(CommandEnd.IndexOf("/F"), "/F")  'Folder
            End If
            If LocationSubFolder > -1 Then
                arSwitches.Add(CommandEnd.IndexOf("/S"), "/S") 'SubFolder
            End If
            If LocationDelete > -1 Then    'Delete
                arSwitches.Add(CommandEnd.IndexOf("/D"), "/D")
            End If

            ' The END key is where END begins, after every switch, so END always sorts last and
            ' GetKey(index + 1) always gives where the next switch or END begins, even when a
            ' path holds the letters END.
            arSwitches.Add((CommandEnd.Length - 3), "END")

            'Get index for each commands
            ReplaceIndex = arSwitches.IndexOfValue("/R")
            FolderIndex = arSwitches.IndexOfValue("/F")
            DeleteIndex = arSwitches.IndexOfValue("/D")

            'Whether sub folder is turned on
            If LocationSubFolder > -1 Then
                ' /S takes no argument; its presence alone turns on recursion into subfolders.
                chkFolder.Checked = True
            Else
                chkFolder.Checked = False
            End If

            'Initial folder for the search
            If LocationFolder > -1 Then
                ' The argument starts just past the two characters of the switch and runs to the
                ' next key in position order, which is the next switch or END.
                FolderStartingPoint = LocationFolder + 2
                FolderEnding = arSwitches.GetKey(FolderIndex + 1)
                txtFolder.Text = CommandEnd.Substring(FolderStartingPoint, _
                    FolderEnding - FolderStartingPoint).Trim
                ' Quotes are removed entirely, so /F "C:\MY DIR" /S gives the text "C:\MY DIR"
                ' after trimming, and the quote characters are then stripped.
                txtFolder.Text = txtFolder.Text.Replace(Chr(34), "")
            Else
                ' Without /F the search starts in the program's own folder.
                txtFolder.Text = Application.StartupPath
            End If

            'Get the file names.  Split them by comma
            If LocationReplace > -1 Then
                ReplaceStartingPoint = LocationReplace + 2
                ReplaceEnding = arSwitches.GetKey(ReplaceIndex + 1)
                sReplace = CommandEnd.Substring( _
                ReplaceStartingPoint, ReplaceEnding - ReplaceStartingPoint)
                sReplace = sReplace.Trim
                ' Quotes become spaces rather than being removed. Each comma-separated path is
                ' then trimmed when AddFilesToDroppedFiles adds it, so "A.TXT","B.TXT" still gives
                ' two clean paths.
                sReplace = sReplace.Replace(Chr(34), " ")
                Dim arrFiles() As String = sReplace.Split(","c)

                ' The form is never shown in this mode, so LoadRegistryStuff never runs and the
                ' list holds only the files named here.
                chklDroppedFiles.Items.Clear()
                Call AddFilesToDroppedFiles(arrFiles)
                ' Search matches every added file, since each one is added checked; Replace then
                ' copies sources over every file found.
                Call Search()
                Call Replace()
            End If

            'Whether delete operation is desired
            If LocationDelete > -1 Then
                DeleteStartingPoint = LocationDelete + 2
                DeleteEnding = arSwitches.GetKey(DeleteIndex + 1)
                Dim sDelete As String = CommandEnd.Substring( _
                    DeleteStartingPoint, DeleteEnding - DeleteStartingPoint)
                sDelete = sDelete.Trim
                sDelete = sDelete.Replace(Chr(34), " ")
                Dim arrDelete() As String = sDelete.Split(","c)

                ' When both /R and /D are given, the replace runs first and the delete then starts
                ' from a fresh source list and a fresh search.
                chklDroppedFiles.Items.Clear()
                Call AddFilesToDroppedFiles(arrDelete)
                Call Search()
                Call Delete()
            End If

        Catch oExp As Exception
            ' Any exception while parsing or running, such as a switch with nothing after it,
            ' lands here. The usage text and the exception message are logged, and the remaining
            ' steps are skipped.
            WriteError("Usage: FileReplacer /S /F c:\MyFolder /R c:\abc.txt,c:\program files\vs.dll" & ControlChars.CrLf & ControlChars.CrLf & _
            "/S - (Optional) This switch is to turn-on sub-folders recursive search." & _
            " Absence of this switch will make FileReplacer to search in the folder " & _
            "provided by /F (switch) only, and not in the sub-folders." & ControlChars.CrLf & ControlChars.CrLf & _
            "/F - (Optional) FileReplacer will search starting from this folder." & _
            " Absence of this switch will make FileReplacer to search in it's own" & _
            " folder. If /S (switch) is present then sub-folders will also be searched." & _
            ControlChars.CrLf & ControlChars.CrLf & "/R - Provide comma separated full path of the files." & _
            " FileReplacer will search for files with the same name and then REPLACE all those files with these files." & _
            " There is virtually no limit to the number of files." & ControlChars.CrLf & ControlChars.CrLf & _
            "/D - Provide comma separated full path of the files." & _
            " FileReplacer will search for files with the same name and then DELETE all those" & _
            " files. There is virtually no limit to the number of files.")

            WriteError(oExp.Message)

        End Try

        ' Saves the log in every case that reaches this point, including after a failure, so the
        ' usage text and errors end up on disk.
        AddAllNodes()
        Return mbSilentMode
    End Function

    ''' <summary>
    ''' Restores what SaveStuffToRegistry wrote; when the key does not exist the form keeps its
    ''' designer defaults.
    ''' </summary>
    Private Sub LoadRegistryStuff()

        'Register key root
        Dim oParentKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Bravivex\FileReplacer", False)

        ' Whether regkey exist
        If oParentKey Is Nothing Then
            Exit Sub
        End If

        txtFolder.Text = oParentKey.GetValue("Folder", "C:\")
        ' The saved Boolean comes back as text such as "True" and is converted on assignment; the
        ' default "TRUE" turns recursion on.
        chkFolder.Checked = oParentKey.GetValue("SubFolder", "TRUE")
        ' The count decides how many numbered entries are read, so stray entries beyond it are
        ' ignored.
        Dim iFileCount As Integer = oParentKey.GetValue("AddedFileCount", "0")
        Dim i As Integer
        For i = 0 To iFileCount - 1
            ' Entries are added unchecked here and then checked in the second loop by index, which
            ' relies on the list having been empty before loading.
            chklDroppedFiles.Items.Add(CStr(oParentKey.GetValue("AddedFile" & i)))
        Next

        For i = 0 To iFileCount - 1
            ' A missing check-state value comes back as Nothing, which converts to False and
            ' leaves the entry unchecked.
            chklDroppedFiles.SetItemChecked(i, oParentKey.GetValue("AddedFileChecked" & i))
        Next

        oParentKey.Close()

    End Sub

#Region "Main Function"

    ''' <summary>
    ''' Runs only in interactive mode, after IsSilentMode has already set the demo flags, so the
    ''' expiry check here sees their final values.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lnkWebSite.Links.Clear()
        ' The whole label text becomes one link, and that text is also what the click handler
        ' opens.
        lnkWebSite.Links.Add(0, lnkWebSite.Text.Length, lnkWebSite.Text)

        LoadRegistryStuff()

        If mbDemoVersionExpired = True Then
            lblDemo.Text = "Your demo version has expired."
            btnSearch.Enabled = False
            btnReplaceAll.Enabled = False
            btnReplaceChecked.Enabled = False
        End If

    End Sub

#End Region

    Private Sub lnkWebSite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebSite.LinkClicked
        ' Hands the link text to the shell, which opens it with the default handler for that kind
        ' of address.
        Diagnostics.Process.Start(e.Link.LinkData)
    End Sub

    Private Sub btnAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbout.Click

        ' This code is to create a single instance of fmAbout
        If fmAbout Is Nothing Then
            fmAbout = New fmAbout
        End If

        fmAbout.ShowDialog()
        ' The demo state is read again after the dialog, so what happens in the dialog can change
        ' whether the buttons are locked.
        lblDemo.Visible = CUtility.IsItDemoVersion()

        If lblDemo.Visible = False Then
            btnSearch.Enabled = True
            btnReplaceAll.Enabled = True
            btnReplaceChecked.Enabled = True
        Else
            ' Each button is enabled only when the trial has not expired, which is read from the
            ' flag set at startup.
            btnSearch.Enabled = mbDemoVersionExpired = False
            btnReplaceAll.Enabled = mbDemoVersionExpired = False
            btnReplaceChecked.Enabled = mbDemoVersionExpired = False
        End If

    End Sub

    Private Sub btnLogs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogs.Click

        'Adding new nodes as it can be entered from console application
        Call AddAllNodes()

        ' Process.Start does not wait for the viewer, so the reload below reads the file as it was
        ' just saved.
        System.Diagnostics.Process.Start("notepad.exe", msXMLFileName)
        mXmlDoc.Load(msXMLFileName)
        ' The reloaded tree holds new copies of the five sections. The fields are pointed at them,
        ' so later saves move these instead of adding the old ones beside them.
        mXFilesDropped = mXmlDoc.DocumentElement.Item("FilesAdded")
        mXFilesReplaced = mXmlDoc.DocumentElement.Item("FilesReplaced")
        mXFilesFound = mXmlDoc.DocumentElement.Item("FilesFound")
        mXFilesDeleted = mXmlDoc.DocumentElement.Item("FilesDeleted")
        mXFilesErrors = mXmlDoc.DocumentElement.Item("Errors")
    End Sub

    ''' <summary>
    ''' Sets mbBusy, which the search, replace and delete loops need in order to run, and locks
    ''' every control that could change the lists while they are being walked. Cancel stays usable.
    ''' </summary>
    Private Sub Disable()
        Progress.Value = 0
        mbBusy = True
        btnCancel.Visible = True
        lblFolder.Visible = True

        Progress.Visible = True
        btnSearch.Enabled = False
        txtFolder.Enabled = False
        chkFolder.Enabled = False
        btnClearAll.Enabled = False
        btnClearChecked.Enabled = False
        btnCheckAll.Enabled = False
        btnUncheckAll.Enabled = False
        chklDroppedFiles.Enabled = False
        btnBrowse.Enabled = False
        btnAbout.Enabled = False
        btnLogs.Enabled = False
        btnReplaceAll.Enabled = False
        btnReplaceChecked.Enabled = False
        btnDeleteAll.Enabled = False
        btnDeleteChecked.Enabled = False
    End Sub

    ''' <summary>
    ''' Undoes Disable. It must follow every Disable, including after a cancel or an early return,
    ''' or the form stays locked.
    ''' </summary>
    Private Sub Enable()
        btnSearch.Enabled = True
        chkFolder.Enabled = True
        txtFolder.Enabled = True
        btnClearAll.Enabled = True
        btnClearChecked.Enabled = True
        btnCheckAll.Enabled = True
        btnUncheckAll.Enabled = True
        chklDroppedFiles.Enabled = True
        btnBrowse.Enabled = True
        btnAbout.Enabled = True
        btnLogs.Enabled = True
        btnReplaceAll.Enabled = True
        btnReplaceChecked.Enabled = True
        btnDeleteAll.Enabled = True
        btnDeleteChecked.Enabled = True

        btnCancel.Visible = False
        lblFolder.Visible = False

        Progress.Visible = False
        Progress.Value = 0

        mbBusy = False

    End Sub

    ' This function will replace the dropped files with the found files
    Private Function ReplaceFile() As Integer
        Dim iReplaced As Integer = 0
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Dim oCurrentNode As XmlNode
        Dim oFromNode As XmlNode
        Dim oToNode As XmlNode

        ' The caller must call Enable afterwards; this method leaves the form locked even when it
        ' returns early on cancel.
        Disable()

        For i = 0 To chklDroppedFiles.Items.Count - 1
            lblFolder.Text = "Replacing: " & chklDroppedFiles.Items.Item(i)

            ' Checked once per source file, so a cancel takes effect before the next source
            ' starts.
            If mbBusy = False Then
                Return iReplaced
            End If

            For j = 0 To marFiles.Count - 1

                Progress.PerformStep()
                If Progress.Value >= Progress.Maximum Then
                    Progress.Value = 0
                End If
                Application.DoEvents()

                If ReturnFilename(chklDroppedFiles.Items.Item(i)) = ReturnFilename(marFiles.Item(j).ToString) Then
                    Try
                        If chklDroppedFiles.Items.Item(i).toUpper <> marFiles.Item(j).ToString.ToUpper Then
                            ' The last argument allows overwriting. A failed copy, such as one
                            ' onto a read-only or locked file, is logged and skipped, and the loop
                            ' moves on.
                            System.IO.File.Copy(chklDroppedFiles.Items.Item(i), marFiles.Item(j), True)

                            oCurrentNode = mXmlDoc.CreateNode(XmlNodeType.Element, "FileReplaced", "")
                            oFromNode = mXmlDoc.CreateNode(XmlNodeType.Element, "From", "")
                            oFromNode.InnerText = chklDroppedFiles.Items.Item(i)
                            oCurrentNode.AppendChild(oFromNode)

                            oToNode = mXmlDoc.CreateNode(XmlNodeType.Element, "To", "")
                            oToNode.InnerText = marFiles.Item(j)
                            oCurrentNode.AppendChild(oToNode)

                            mXFilesReplaced.AppendChild(oCurrentNode)

                            iReplaced += 1
                            ' Removing item from chklFoundFiles
                            For k = 0 To chklFoundFiles.Items.Count - 1
                                ' Replaced files leave the found list, so what remains there shows
                                ' the matches that were not replaced.
                                If marFiles.Item(j) = chklFoundFiles.Items.Item(k) Then
                                    chklFoundFiles.Items.RemoveAt(k)
                                    Exit For
                                End If
                            Next

                        End If
                    Catch oExp As Exception
                        WriteError(oExp.Message)

                        If mbSilentMode = False Then
                            CUtility.ShowMsg(oExp.Message, MsgBoxStyle.Information)
                        End If

                    End Try

                End If

            Next

        Next

        Return iReplaced
    End Function

    ''' <summary>
    ''' Replaces every file in the found list, checked or not, using the sources currently in the
    ''' source list. Search has to run first to fill the found list.
    ''' </summary>
    Private Sub Replace()

        If Me.ValidFolder = False Then
            Exit Sub
        End If

        marFiles.Clear()

        Dim oItem As Object
        For Each oItem In chklFoundFiles.Items
            marFiles.Add(oItem.ToString)
        Next
        If marFiles.Count < 1 Then
            Exit Sub
        End If

        ' ReplaceFile leaves the form locked, so Enable follows it here.
        Dim iFilesReplaced As Integer = ReplaceFile()
        Enable()

        Dim sMsg As String = String.Format("Replaced {0} files.", iFilesReplaced)
        If mbSilentMode = False Then
            CUtility.ShowMsg(sMsg, MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnReplaceAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReplaceAll.Click

        Call Replace()

    End Sub

    ''' <summary>
    ''' Same as Replace but limited to the checked entries of the found list. The sources used are
    ''' still every source entry, checked or not.
    ''' </summary>
    Private Sub btnReplaceChecked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReplaceChecked.Click

        If Me.ValidFolder = False Then
            Exit Sub
        End If

        marFiles.Clear()

        Dim oItem As Object
        For Each oItem In chklFoundFiles.CheckedItems
            marFiles.Add(oItem.ToString)
        Next
        If marFiles.Count < 1 Then
            Exit Sub
        End If

        Dim iFilesReplaced As Integer = ReplaceFile()
        Enable()

        Dim sMsg As String = String.Format("Replaced {0} files.", iFilesReplaced)
        If mbSilentMode = False Then
            CUtility.ShowMsg(sMsg, MsgBoxStyle.Information)
        End If

    End Sub

    <STAThread()> _
    Public Shared Sub Main(ByVal CmdArgs() As String)
        Dim oMain As New frmMain
        ' IsSilentMode has already done all the work when switches are present, so the window is
        ' shown only when it returns False.
        If oMain.IsSilentMode() = False Then
            System.Windows.Forms.Application.Run(oMain)
        End If
    End Sub

    ''' <summary>
    ''' Removes the checked source entries by saving the unchecked ones in marFiles, clearing the
    ''' list and adding them back. The re-added entries come back unchecked, and the found list is
    ''' emptied as well.
    ''' </summary>
    Private Sub btnClearChecked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearChecked.Click
        Dim i As Integer

        marFiles.Clear()
        chklFoundFiles.Items.Clear()

        For i = 0 To chklDroppedFiles.Items.Count - 1
            If chklDroppedFiles.GetItemChecked(i) = False Then
                marFiles.Add(chklDroppedFiles.Items.Item(i))
            End If
        Next

        chklDroppedFiles.Items.Clear()

        For i = 0 To marFiles.Count - 1
            chklDroppedFiles.Items.Add(marFiles.Item(i))
        Next

    End Sub

    Private Sub frmMain_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick

        If mbBusy = True Then
            Exit Sub
        End If

        ' Double-clicking the form opens the file picker, whose selection goes through the same
        ' duplicate-name check as a drop.
        If dgDroppedFiles.ShowDialog() = DialogResult.OK Then
            AddFilesToDroppedFiles(dgDroppedFiles.FileNames)
        End If

    End Sub

    ' This function will delete files 
    Private Function DeleteFiles() As Integer
        Dim iFilesDeleted As Integer = 0

        Dim i As Integer
        Dim j As Integer
        Dim oCurrentNode As XmlNode

        Disable()

        For i = 0 To marFiles.Count - 1

            lblFolder.Text = "Deleting: " & marFiles.Item(i).ToString

            Progress.PerformStep()
            If Progress.Value >= Progress.Maximum Then
                Progress.Value = 0
            End If

            ' The cancel check follows the progress step, so at most one more file is touched
            ' after Cancel is clicked.
            If mbBusy = False Then
                Return iFilesDeleted
            End If

            Application.DoEvents()

            Try

                ' A failure, such as access being denied, is logged and the loop moves on to the
                ' next path. A path that no longer exists raises no error and is logged and
                ' counted like the rest.
                System.IO.File.Delete(marFiles.Item(i))

                oCurrentNode = mXmlDoc.CreateNode(XmlNodeType.Element, "FileDeleted", "")
                oCurrentNode.InnerText = marFiles.Item(i).ToString
                mXFilesDeleted.AppendChild(oCurrentNode)

                iFilesDeleted += 1

                For j = 0 To chklFoundFiles.Items.Count - 1
                    'You can not find in listbox all the time.  So it is better to
                    'compare the file names
                    If marFiles.Item(i) = chklFoundFiles.Items.Item(j) Then
                        chklFoundFiles.Items.RemoveAt(j)
                        Exit For
                    End If
                Next

            Catch oExp As Exception
                WriteError(oExp.Message)
                If mbSilentMode = False Then
                    CUtility.ShowMsg(oExp.Message, MsgBoxStyle.Information)
                End If
            End Try

        Next

        Return iFilesDeleted
    End Function

    ''' <summary>
    ''' Deletes every file in the found list, checked or not. Unlike the button handler, it asks for
    ''' no confirmation, which lets the /D switch call it directly.
    ''' </summary>
    Private Sub Delete()
        If Me.ValidFolder = False Then
            Exit Sub
        End If

        marFiles.Clear()

        Dim oItem As Object
        For Each oItem In chklFoundFiles.Items
            marFiles.Add(oItem.ToString)
        Next
        If marFiles.Count < 1 Then
            Exit Sub
        End If

        Dim iFilesDeleted As Integer = DeleteFiles()
        Enable()

        Dim sMsg As String = String.Format("Deleted {0} files.", iFilesDeleted)
        If mbSilentMode = False Then
            CUtility.ShowMsg(sMsg, MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' The confirmation is skipped in silent mode, although this button is only reachable when the
    ''' form is shown.
    ''' </summary>
    Private Sub btnDeleteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click

        If mbSilentMode = False Then
            If (CUtility.ShowMsg("Are you sure you want to delete all the files?", MsgBoxStyle.YesNo) = MsgBoxResult.No) Then
                Exit Sub
            End If
        End If

        Call Delete()

    End Sub

    ''' <summary>
    ''' Same as Delete but limited to checked entries of the found list, after a confirmation.
    ''' </summary>
    Private Sub btnDeleteChecked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteChecked.Click

        If mbSilentMode = False Then
            If (CUtility.ShowMsg("Are you sure you want to delete all the checked files?", MsgBoxStyle.YesNo) = MsgBoxResult.No) Then
                Exit Sub
            End If
        End If

        If Me.ValidFolder = False Then
            Exit Sub
        End If

        marFiles.Clear()

        Dim oItem As Object
        For Each oItem In chklFoundFiles.CheckedItems
            marFiles.Add(oItem.ToString)
        Next
        If marFiles.Count < 1 Then
            Exit Sub
        End If

        Dim iFilesDeleted As Integer = DeleteFiles()
        Enable()

        Dim sMsg As String = String.Format("Deleted {0} files.", iFilesDeleted)
        If mbSilentMode = False Then
            CUtility.ShowMsg(sMsg, MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the file through the shell with a relative path, so it is looked up in the current
        ' directory.
        System.Diagnostics.Process.Start("Readme.html")
    End Sub

End Class
