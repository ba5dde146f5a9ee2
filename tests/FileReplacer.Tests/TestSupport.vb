Imports System.Reflection

' Base of the tests: each runs in a new temporary folder as the current directory (where the
' program writes FileReplacer.xml), with the program's registry keys put back afterwards and
' the trial started fresh, and with every message box answered by a timer.
Public MustInherit Class TestSupport

    Protected Const SettingsKey As String = "Software\Bravivex\FileReplacer"
    Protected Const TrialKey As String = "Software\DemoWare"
    Protected Const TrialValue As String = "YOUR_ENCRYPTION_KEY"

    Protected Work As String
    Protected Messages As List(Of String)
    Private mAnswers As Queue(Of String)
    Private WithEvents mTimer As Timer
    Private Shared ReadOnly mKeys() As KeyValuePair(Of RegistryKey, String) = { _
        New KeyValuePair(Of RegistryKey, String)(Registry.LocalMachine, SettingsKey), _
        New KeyValuePair(Of RegistryKey, String)(Registry.CurrentUser, SettingsKey), _
        New KeyValuePair(Of RegistryKey, String)(Registry.CurrentUser, TrialKey)}
    Private mSaved As New Dictionary(Of KeyValuePair(Of RegistryKey, String), Dictionary(Of String, Object))
    Private mPreviousDirectory As String

    <SetUp()> _
    Public Sub SetUpWork()
        For Each oKey As KeyValuePair(Of RegistryKey, String) In mKeys
            mSaved(oKey) = ReadValues(oKey.Key, oKey.Value)
            oKey.Key.DeleteSubKeyTree(oKey.Value, False)
        Next
        SetTrialStart(DateTime.Today)
        Work = Path.Combine(Path.GetTempPath(), "FileReplacerTest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Work)
        mPreviousDirectory = Environment.CurrentDirectory
        Environment.CurrentDirectory = Work
        Messages = New List(Of String)
        mAnswers = New Queue(Of String)
        mTimer = New Timer
        mTimer.Interval = 20
        mTimer.Start()
    End Sub

    <TearDown()> _
    Public Sub TearDownWork()
        mTimer.Dispose()
        For Each oForm As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            oForm.Dispose()
        Next
        For Each oSaved As KeyValuePair(Of RegistryKey, String) In mSaved.Keys
            oSaved.Key.DeleteSubKeyTree(oSaved.Value, False)
            If mSaved(oSaved) IsNot Nothing Then
                Dim oKey As RegistryKey = oSaved.Key.CreateSubKey(oSaved.Value)
                For Each oValue As KeyValuePair(Of String, Object) In mSaved(oSaved)
                    oKey.SetValue(oValue.Key, oValue.Value)
                Next
                oKey.Close()
            End If
        Next
        Environment.CurrentDirectory = mPreviousDirectory
        Directory.Delete(Work, True)
    End Sub

    Protected Shared Function ReadValues(ByVal p_oRoot As RegistryKey, ByVal p_sKey As String) As Dictionary(Of String, Object)
        Dim oKey As RegistryKey = p_oRoot.OpenSubKey(p_sKey)
        If oKey Is Nothing Then Return Nothing
        Dim oValues As New Dictionary(Of String, Object)
        For Each sName As String In oKey.GetValueNames()
            oValues(sName) = oKey.GetValue(sName)
        Next
        oKey.Close()
        Return oValues
    End Function

    ' The test's own call: records the trial's first use on the given day.
    Protected Shared Sub SetTrialStart(ByVal p_dDay As DateTime)
        Dim oKey As RegistryKey = Registry.CurrentUser.CreateSubKey(TrialKey)
        oKey.SetValue(TrialValue, p_dDay.ToString("yyyy-MM-dd"))
        oKey.Close()
    End Sub

    ' The main window as Main builds it when started with no switches, then shown.
    Protected Shared Function StartMainWindow() As frmMain
        Dim oMain As New frmMain
        Assert.IsFalse(oMain.IsSilentMode())
        oMain.Show()
        Return oMain
    End Function

    ' The dialogs that open from now on are answered in turn with these buttons' texts, and any
    ' further one with its first button.
    Protected Sub Answer(ByVal ParamArray p_sButtons() As String)
        For Each sButton As String In p_sButtons
            mAnswers.Enqueue(sButton)
        Next
    End Sub

    ' Answers the message boxes and the folder dialog: Windows Forms' own modal forms.
    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each oForm As Form In Application.OpenForms
            If oForm.Modal AndAlso oForm.Visible AndAlso oForm.GetType().Assembly Is GetType(Form).Assembly Then
                Dim oText As FieldInfo = oForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If oText IsNot Nothing Then Messages.Add(CStr(oText.GetValue(oForm)))
                Dim sButton As String = If(mAnswers.Count > 0, mAnswers.Dequeue(), "")
                Dim oButtons As Button() = oForm.Controls.OfType(Of Button)().ToArray()
                Dim oChoice As Button = oButtons.FirstOrDefault(Function(b) b.Text = sButton)
                If oChoice Is Nothing Then oChoice = oButtons(0)
                oChoice.PerformClick()
                Exit For
            End If
        Next
    End Sub

    ' A drop of these files on the form, as its DragDrop event gets it.
    Protected Shared Sub Drop(ByVal p_oMain As frmMain, ByVal ParamArray p_sFiles() As String)
        Dim oData As New DataObject(DataFormats.FileDrop, p_sFiles)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p_oMain, _
            New Object() {New DragEventArgs(oData, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
    End Sub

    ' The texts of a list box's items or checked items.
    Protected Shared Function Texts(ByVal p_oItems As IEnumerable) As String()
        Return p_oItems.Cast(Of String)().ToArray()
    End Function

    Protected Function Log() As Xml.XmlDocument
        Dim oLog As New Xml.XmlDocument
        oLog.Load(Path.Combine(Work, "FileReplacer.xml"))
        Return oLog
    End Function

    Protected Function MakeFile(ByVal p_sRelative As String, ByVal p_sContent As String) As String
        Dim sPath As String = Path.Combine(Work, p_sRelative)
        Directory.CreateDirectory(Path.GetDirectoryName(sPath))
        File.WriteAllText(sPath, p_sContent)
        Return sPath
    End Function

End Class
