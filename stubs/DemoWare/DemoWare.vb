' Stand-in for the third-party DemoWare trial-expiry library, which no package registry serves.
' It has only the members FileReplacer calls. The first call of Expired() for an EncryptionKey
' records that day under HKEY_CURRENT_USER\Software\DemoWare, in the value named by the key;
' Expired() is True once more than Expires days have passed since then.

Imports Microsoft.Win32
Imports System.Globalization

Namespace DemoWare

    Public Class DemoWare

        Public Enum Type
            DAYS
        End Enum

        Public EncryptionKey As String
        Public ExpirationType As Type = Type.DAYS
        Public Expires As Integer

        Public Function Expired() As Boolean
            Dim oKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\DemoWare")
            Dim sFirstUse As String = CStr(oKey.GetValue(EncryptionKey, ""))
            If sFirstUse = "" Then
                sFirstUse = DateTime.Today.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                oKey.SetValue(EncryptionKey, sFirstUse)
            End If
            oKey.Close()

            Dim dFirstUse As DateTime = DateTime.ParseExact(sFirstUse, "yyyy-MM-dd", CultureInfo.InvariantCulture)
            Return DateTime.Today.Subtract(dFirstUse).Days > Expires
        End Function

    End Class

End Namespace
