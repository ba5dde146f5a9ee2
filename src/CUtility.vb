' Shared helpers that show message boxes under one fixed caption and decide whether this copy runs
' in demo mode. IsItDemoVersion reads a serial from the local machine registry and passes it to
' IsSerialNumberValid. That check requires a fixed prefix and three five-digit numeric groups,
' each divisible by its own divisor.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports Microsoft.Win32

#End Region

Public Class CUtility

    Public Shared Function ShowMsg(ByVal p_sMsg As String, ByVal p_BoxStyle As MsgBoxStyle) As MsgBoxResult
        Return MsgBox(p_sMsg, p_BoxStyle, WizardCaption())
    End Function

    Public Shared Function WizardCaption() As String
        Return "File Replacer"
    End Function

    Public Shared Function IsSerialNumberValid(ByVal p_sSerial As String) As Boolean
        ' Length 27 is the 10-character prefix plus three 5-character groups at offsets 10, 16 and
        ' 22; the characters at 15 and 21 are never checked.
        If p_sSerial.Length <> 27 Then
            Return False
        End If
        If p_sSerial.Substring(0, 10) <> "FR10-0125-" Then
            Return False
        End If
        Dim iVal As Integer
        Try
            ' Non-numeric text makes CInt throw, which counts as invalid; a group such as "00020"
            ' gives 20 Mod 19 = 1 and is rejected.
            iVal = CInt(p_sSerial.Substring(10, 5))
            If iVal Mod 19 <> 0 Then Return False
        Catch ex As Exception
            Return False
        End Try
        Try
            iVal = CInt(p_sSerial.Substring(16, 5))
            If iVal Mod 51 <> 0 Then Return False
        Catch ex As Exception
            Return False
        End Try
        Try
            iVal = CInt(p_sSerial.Substring(22, 5))
            If iVal Mod 7 <> 0 Then Return False
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    Public Shared Function IsItDemoVersion() As Boolean
        ' A missing key, opened read-only, means no serial was ever stored, so demo mode applies.
        Dim rk As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Bravivex\FileReplacer", False)
        If rk Is Nothing Then
            Return True
        End If
        ' A missing value gives Nothing, which VB compares equal to "", so it also leads to demo
        ' mode.
        Dim sVal As String = CStr(rk.GetValue("SerialNo"))
        If sVal = "" Then
            Return True
        Else
            Return Not IsSerialNumberValid(sVal)
        End If
    End Function

End Class
