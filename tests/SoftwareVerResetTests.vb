' Drives the real form as a user would: the registry keys are written here, as the updater would,
' then the buttons are clicked by name and the text boxes and the registry read back.
Public Class SoftwareVerResetTests
    ''' <summary>
    ''' Registry path under HKLM where each application's key holds its Version value, the same path
    ''' the updater stub writes to.
    ''' </summary>
    Private Const Apps As String = "Software\Wise Solutions\WiseUpdate\Apps\"

    ''' <summary>
    ''' Creates the key if it is missing and overwrites any existing Version, so each test starts
    ''' from known values whatever earlier tests left.
    ''' </summary>
    Private Shared Sub SetVersion(ByVal app As String, ByVal version As String)
        Registry.LocalMachine.CreateSubKey(Apps & app).SetValue("Version", version)
    End Sub

    Private Shared Function GetVersion(ByVal app As String) As String
        Return Registry.LocalMachine.OpenSubKey(Apps & app).GetValue("Version")
    End Function

    ''' <summary>
    ''' Searches nested containers as well, and takes the first match; an unknown name throws on the
    ''' empty result.
    ''' </summary>
    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    ' Runs action while a timer closes every window opened beside form; returns how many it closed.
    Private Shared Function CloseOthersDuring(ByVal form As Form, ByVal action As Action) As Integer
        Dim closed As Integer = 0
        ' Ticks run on the UI thread, so they still fire while a click is blocked inside a modal
        ' window's message loop.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   ' Copies OpenForms before closing, because each Close changes
                                   ' the collection being walked.
                                   For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If open IsNot form Then closed += 1 : open.Close()
                                   Next
                               End Sub
        timer.Start()
        action()
        ' Disposing stops the timer so it cannot close windows after the action returns.
        timer.Dispose()
        Return closed
    End Function

    <Fact>
    Public Sub StartOpensTheFormWithBothResetsDisabled()
        ' Both values start so the asserts fail if the tick never runs.
        Dim shown As Form = Nothing, resetsEnabled As Boolean = True
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   ' Stopping first makes this run once, even if closing the form
                                   ' takes longer than one interval.
                                   timer.Stop()
                                   shown = Application.OpenForms(0)
                                   ' With Or, the value is False only when both reset buttons are
                                   ' disabled.
                                   resetsEnabled = Find(shown, "btnSAReset").Enabled Or Find(shown, "btnCAReset").Enabled
                                   shown.Close()
                               End Sub
        timer.Start()
        ' Calls the parameterless entry point, which waits until the tick closes the form it
        ' opened.
        GetType(SoftwareVerReset).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        Assert.IsType(Of SoftwareVerReset)(shown)
        Assert.Equal("Software Version Reset", shown.Text.Trim())
        Assert.False(resetsEnabled)
    End Sub

    <Theory>
    <InlineData("Script Assist", "btnSAFind", "txtSAVer", "btnSAReset", "btnCAReset")>
    <InlineData("Compound Assist", "btnCAVer", "txtCAVer", "btnCAReset", "btnSAReset")>
    Public Sub GetShowsTheVersionAndEnablesOnlyItsReset(ByVal app As String, ByVal getButton As String, ByVal box As String, ByVal reset As String, ByVal otherReset As String)
        ' Both keys get different versions, so showing the other application's version would fail
        ' the check.
        SetVersion("Script Assist", "04.02.117")
        SetVersion("Compound Assist", "03.01.005")
        Using form As New SoftwareVerReset()
            form.Show()
            Assert.False(Find(form, reset).Enabled)
            CType(Find(form, getButton), Button).PerformClick()
            ' Compares with what the registry holds, not a literal, tying the box to the key the
            ' button reads.
            Assert.Equal(GetVersion(app), Find(form, box).Text)
            Assert.True(Find(form, reset).Enabled)
            Assert.False(Find(form, otherReset).Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData("Script Assist", "Compound Assist", "btnSAFind", "txtSAVer", "btnSAReset")>
    <InlineData("Compound Assist", "Script Assist", "btnCAVer", "txtCAVer", "btnCAReset")>
    Public Sub ResetZeroesOnlyItsOwnKeyAndSaysSo(ByVal app As String, ByVal otherApp As String, ByVal getButton As String, ByVal box As String, ByVal reset As String)
        SetVersion(app, "04.02.117")
        SetVersion(otherApp, "03.01.005")
        Using form As New SoftwareVerReset()
            form.Show()
            CType(Find(form, getButton), Button).PerformClick()
            ' The reset click must raise exactly one window, counted as it is closed.
            Dim messages = CloseOthersDuring(form, Sub() CType(Find(form, reset), Button).PerformClick())
            Assert.Equal(1, messages)
            ' The reset writes zeroes to the clicked application's key, while the other key keeps
            ' its value.
            Assert.Equal("00.00.000", GetVersion(app))
            Assert.Equal("03.01.005", GetVersion(otherApp))
            Assert.Equal("Version has been Reset", Find(form, box).Text)
        End Using
    End Sub

    <Theory>
    <InlineData("Script Assist", "btnSAFind", "txtSAVer", "btnSAReset")>
    <InlineData("Compound Assist", "btnCAVer", "txtCAVer", "btnCAReset")>
    Public Sub AMissingKeyIsReportedAndNothingIsWritten(ByVal app As String, ByVal getButton As String, ByVal box As String, ByVal reset As String)
        SetVersion(app, "04.02.117")
        Using form As New SoftwareVerReset()
            form.Show()
            CType(Find(form, getButton), Button).PerformClick()
            ' Deleting after the read lets the reset find the key gone while the box still shows a
            ' version.
            Registry.LocalMachine.DeleteSubKeyTree(Apps & app)
            Assert.Equal(1, CloseOthersDuring(form, Sub() CType(Find(form, reset), Button).PerformClick()))
            Assert.Null(Registry.LocalMachine.OpenSubKey(Apps & app))
            ' The failed reset leaves the earlier text in place.
            Assert.Equal("04.02.117", Find(form, box).Text)
            ' A fresh read of the missing key also reports once and then empties the box.
            Assert.Equal(1, CloseOthersDuring(form, Sub() CType(Find(form, getButton), Button).PerformClick()))
            Assert.Equal("", Find(form, box).Text)
        End Using
    End Sub
End Class
