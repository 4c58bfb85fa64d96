' Stand-in for the applications' updater, which on Windows writes an installed application's
' key and its Version value under HKLM. Usage: UpdaterStub.exe "<application>" <version>
Module UpdaterStub
    Sub Main(ByVal args() As String)
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Wise Solutions\WiseUpdate\Apps\" & args(0)).SetValue("Version", args(1))
    End Sub
End Module
