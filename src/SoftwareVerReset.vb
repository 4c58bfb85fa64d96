Imports Microsoft.Win32

Public Class SoftwareVerReset

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'This code is used to find the Version of Script Assist via the Registry
    Private Sub btnSAFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAFind.Click
        Dim txt As String
        ' Cleared first so that an earlier reading is not left showing if this lookup fails.
        txtSAVer.Text = ""
        'And inserts the version number in to the txtSAVer Textbox
        Dim regKey As RegistryKey

        'This Code is used to display the Version Number for Script Assist
        regKey = Registry.LocalMachine.OpenSubKey("Software\Wise Solutions\WiseUpdate\Apps\Script Assist")
        If regKey Is Nothing Then
            MsgBox("Script Assist is not installed on this machine.")
            Exit Sub
        End If
        txt = regKey.GetValue("Version")
        regKey.Close()

        ' The reset button starts disabled, so a reset is only possible after the version has
        ' been read here once.
        txtSAVer.Text = txt
        'enables btnSAReset so that the user can reset the Version Number.
        btnSAReset.Enabled = True

    End Sub

    'Not in use- useless.
    Private Sub txtSAVer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSAVer.TextChanged

    End Sub

    Private Sub SoftwareVerReset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    'Button used to change Version Number for Script Assist.
    Private Sub btnSAReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAReset.Click
        'Used to change Script Assist Version Number
        Dim regKey As RegistryKey

        ' Opening with True gives a writable key; SetValue throws on a key opened read-only,
        ' and writing under LocalMachine needs rights to this key.
        Try
            regKey = Registry.LocalMachine.OpenSubKey("Software\Wise Solutions\WiseUpdate\Apps\Script Assist", True)
        Catch ex As System.Security.SecurityException
            regKey = Nothing
        End Try
        If regKey Is Nothing Then
            MsgBox("Your Script Assist Version Number could not be changed: it is not installed, or you need to run this as an administrator.")
            Exit Sub
        End If
        ' Written as a string, so the stored value is text. The all-zero version is lower than
        ' any release, so the updater will accept an upgrade.
        regKey.SetValue("Version", "00.00.000")
        regKey.Close()

        ' From here on the box shows a status, not a version.
        txtSAVer.Text = "Version has been Reset"

        MsgBox("Your Script Assist Version Number has been changed, you may proceed to upgrade.")

    End Sub

    Private Sub txtCAVer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCAVer.TextChanged

    End Sub

    Private Sub btnCAVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCAVer.Click
        Dim regKey As RegistryKey, txt As String
        txtCAVer.Text = ""
        'And inserts the version number in to the txtCAVer Textbox

        'This Code is used to display the Version Number for Compound Assist
        regKey = Registry.LocalMachine.OpenSubKey("Software\Wise Solutions\WiseUpdate\Apps\Compound Assist")
        If regKey Is Nothing Then
            MsgBox("Compound Assist is not installed on this machine.")
            Exit Sub
        End If
        txt = regKey.GetValue("Version")
        regKey.Close()

        txtCAVer.Text = txt
        'enables btnCAReset so that the user can reset the Version Number.
        btnCAReset.Enabled = True

    End Sub

    Private Sub btnCAReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCAReset.Click
        'Used to change Compound Assist Version Number
        Dim regKey As RegistryKey

        Try
            regKey = Registry.LocalMachine.OpenSubKey("Software\Wise Solutions\WiseUpdate\Apps\Compound Assist", True)
        Catch ex As System.Security.SecurityException
            regKey = Nothing
        End Try
        If regKey Is Nothing Then
            MsgBox("Your Compound Assist Version Number could not be changed: it is not installed, or you need to run this as an administrator.")
            Exit Sub
        End If
        ' The same zero version as for Script Assist.
        regKey.SetValue("Version", "00.00.000")
        regKey.Close()

        txtCAVer.Text = "Version has been Reset"

        MsgBox("Your Compound Assist Version Number has been changed, you may proceed to upgrade.")
    End Sub
End Class
