Imports Microsoft.Win32

''' <summary>
''' The settings of the General tab, kept in the current user's registry under the program's key.
''' AutoStart is the program's value in the Run key of the current user.
''' </summary>
Module ModuleRegistry

    Private Const KEY_APP As String = "Software\O-link"
    Private Const KEY_RUN As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Private Const VALUE_RUN As String = "O-link"

    Public AutoStart As Boolean = False
    Public TopMost As Boolean = False
    Public SoftGestion As String = ""
    Public SoftImage As String = ""
    Public Lang As String = "francais"

    ''' <summary>
    ''' Reads the stored values back; a value that was never stored keeps its default.
    ''' </summary>
    Public Sub Read()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(KEY_APP)
            TopMost = CBool(key.GetValue("TopMost", TopMost))
            SoftGestion = CStr(key.GetValue("SoftGestion", SoftGestion))
            SoftImage = CStr(key.GetValue("SoftImage", SoftImage))
            Lang = CStr(key.GetValue("Lang", Lang))
        End Using
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(KEY_RUN)
            AutoStart = key.GetValue(VALUE_RUN) IsNot Nothing
        End Using
    End Sub

    Public Sub Write()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(KEY_APP)
            key.SetValue("TopMost", TopMost.ToString)
            key.SetValue("SoftGestion", SoftGestion)
            key.SetValue("SoftImage", SoftImage)
            key.SetValue("Lang", Lang)
        End Using
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(KEY_RUN)
            If AutoStart Then
                key.SetValue(VALUE_RUN, Application.ExecutablePath)
            Else
                key.DeleteValue(VALUE_RUN, False)
            End If
        End Using
    End Sub

End Module
