' Turns starting the program at user sign-in on or off by editing the current user's Run registry
' key. On writes a value named after the product whose data is this executable's path, and Off
' deletes that value. Windows launches each program listed under this key when the user signs in.
Imports System.Windows.Forms.Application
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry
Public Class cls_AutoRun
    Inherits frm_Main
    '===============================================================
    'Purpose     : 自動起動をON/OFFする
    '
    'Error Return: No
    '===============================================================

    Public Sub prc_AutoRun_On()
        '===============================================================
        'Purpose     : 自動起動をON
        '
        'Error Return: No
        '
        '===============================================================

        '---------------------------------------------------------------
        ' フラグをONにする
        '---------------------------------------------------------------
        Dim HKCU As RegistryKey
        ' The second argument opens the key writable, which SetValue needs.
        HKCU = CurrentUser.OpenSubKey(
                "Software\Microsoft\Windows\CurrentVersion\Run", True)

        ' Writing again under the same name overwrites the stored path, so repeated calls leave a
        ' single entry.
        HKCU.SetValue(Application.ProductName, ExecutablePath)

        ' Closing releases the handle and flushes the change.
        HKCU.Close()

    End Sub


    Public Sub prc_AutoRun_Off()
        '===============================================================
        'Purpose     : 自動起動をOFF
        '
        'Error Return: No
        '
        '===============================================================
        Dim HKCU As RegistryKey
        HKCU = CurrentUser.OpenSubKey(
                "Software\Microsoft\Windows\CurrentVersion\Run", True)

        ' Passing False keeps DeleteValue from throwing when the value is already absent, so
        ' turning auto-start off twice does no harm.
        HKCU.DeleteValue(Application.ProductName, False)

        HKCU.Close()

    End Sub

End Class
