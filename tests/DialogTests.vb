Option Explicit On

''' <summary>
''' The dialog's jobs, run through its own entry point.
''' </summary>
<Collection("registry and display")>
Public Class DialogTests

    ''' <summary>
    ''' RunProgram appends the text of each message box it closes. xUnit makes a new instance for
    ''' each test, so every test starts with an empty list.
    ''' </summary>
    Private ReadOnly m_messages As New List(Of String)

    ' Editor SIM is current (registered twice); VCNC SIM is the other choice.
    Private Shared ReadOnly m_editorCurrentVcncOther() As String = {"", "PVEditorSIMLibrary.VEditorSIM", "a", "PVEditorSIMLibrary.VEditorSIM", "b", "PVVCNCSIMLibrary.VEditorSIM"}

    <Fact>
    Public Sub StartShowsCentredDialogWithStringsAndArt()
        ' Only the unnamed default value is set, so the current provider is also the only one
        ' registered.
        SetProviders("", "PVEditorSIMLibrary.VEditorSIM")
        ' The dialog is closed from onShown, so RunProgram returns True because the harness never
        ' had to force it shut.
        Assert.True(RunProgram(
            Sub(f)
                Assert.Equal("Editor Licensing Manager", f.Text)
                Assert.Equal("Select a license:", f.lblLicense.Text)
                Assert.Equal("Current license:", f.lblCurrent.Text)
                Assert.Equal({"&Help", "&OK", "&Cancel"}, {f.cmdHelp.Text, f.OKButton.Text, f.cmdCancel.Text})
                With Screen.PrimaryScreen.WorkingArea
                    ' This mirrors CenterForm's integer division. For example, a working area 1920
                    ' wide and a form 533 wide give a left edge of (1920 - 533) \ 2 = 693.
                    Assert.Equal(New Drawing.Point(.Left + (.Width - f.Width) \ 2, .Top + (.Height - f.Height) \ 2), f.Location)
                End With
                Assert.False(f.HelpButton)
                Assert.Equal(New Drawing.Size(517, 357), f.ClientSize)
                Assert.NotNull(f.Image1.Image)
                Assert.Equal(Global.EditorLicensingMgr.My.Resources.icoForm.Size, f.Icon.Size)
                f.Close()
            End Sub, m_messages))
        Assert.Empty(m_messages)
    End Sub

    <Fact>
    Public Sub ListsEachProviderOnceAndSelectsTheCurrentOne()
        ' Six values hold four distinct libraries, and the default duplicates value b. Each
        ' library must appear once, and a library with no known display name is listed by its raw
        ' value.
        SetProviders("", "PVDNCSIMLibrary.VEditorSIM", "a", "PVEditorSIMLibrary.VEditorSIM", "b", "PVDNCSIMLibrary.VEditorSIM",
                     "c", "OtherLibrary.VEditorSIM", "d", "PVEditorSIMLibrary.VEditorSIM", "e", "PVCNCBobCADLibrary.VEditorSIM")
        RunProgram(
            Sub(f)
                ' Sorting keeps the check independent of the order in which the list is filled.
                Assert.Equal({"DNC SIM", "Editor SIM", "OtherLibrary.VEditorSIM", "VCNC BobCAD"}, f.cmbLicense.Items.Cast(Of String).OrderBy(Function(s) s))
                Assert.Equal("DNC SIM", f.txtCurrent.Text)
                Assert.True(f.txtCurrent.ReadOnly)
                Assert.Equal(Drawing.SystemColors.Control.ToArgb, f.txtCurrent.BackColor.ToArgb)
                Assert.Equal("DNC SIM", f.cmbLicense.SelectedItem)
                f.Close()
            End Sub, m_messages)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub NoProviderShowsMessageOnceAndCloses(ByVal keyExists As Boolean)
        ' True makes the key with no values, and False leaves no key at all. Both cases must give
        ' the same single message.
        If keyExists Then SetProviders() Else SetProviders(Nothing)
        ' The action does nothing, so a True result means the program ended without the harness
        ' closing the dialog.
        Assert.True(RunProgram(Sub(f) Return, m_messages))
        Assert.Equal({"No licensing provider is registered on this computer."}, m_messages)
    End Sub

    <Fact>
    Public Sub OkSavesTheOtherProviderAndCloses()
        SetProviders(m_editorCurrentVcncOther)
        Assert.True(RunProgram(
            Sub(f)
                f.cmbLicense.SelectedItem = "VCNC SIM"
                f.OKButton.PerformClick()
            End Sub, m_messages))
        ' The default value now names the VCNC library.
        Assert.Equal("PVVCNCSIMLibrary.VEditorSIM", CurrentValue())
    End Sub

    <Fact>
    Public Sub OkWithTheSameProviderClosesWithoutWriting()
        SetProviders(m_editorCurrentVcncOther)
        Assert.True(RunProgram(
            Sub(f)
                ' The default value is deleted after the dialog has read it. If OK wrote the
                ' unchanged provider back, CurrentValue would no longer be Nothing.
                Registry.LocalMachine.OpenSubKey(KEY, True).DeleteValue("")
                f.OKButton.PerformClick()
            End Sub, m_messages))
        Assert.Null(CurrentValue())
    End Sub

    <Fact>
    Public Sub OkWithNothingSelectedShowsMessageAndStaysOpen()
        ' There is only the named value a and no default, so the dialog has no current provider to
        ' preselect.
        SetProviders("a", "PVEditorSIMLibrary.VEditorSIM")
        ' BeginInvoke lets onShown return before the click. The dialog then stays open, and after
        ' 20 ticks of 100 ms the harness closes it, so the result is False.
        Assert.False(RunProgram(Sub(f) f.BeginInvoke(New Action(AddressOf f.OKButton.PerformClick)), m_messages))
        Assert.Equal({"Please select a license from the list."}, m_messages)
        Assert.Null(CurrentValue())
    End Sub

    <Fact>
    Public Sub HelpButtonAndF1HandTheHelpPageToTheViewer()
        ' Mono's Help.ShowHelp starts MONO_HELP_VIEWER with the page: here a script that logs it.
        Dim strLog As String = IO.Path.GetTempFileName()
        Dim strViewer As String = strLog & ".sh"
        ' The script appends its first argument, the page path, to the log.
        IO.File.WriteAllText(strViewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> " & strLog & vbLf)
        Process.Start("chmod", "+x " & strViewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", strViewer)
        SetProviders("", "PVEditorSIMLibrary.VEditorSIM")
        Assert.True(RunProgram(
            Sub(f)
                f.cmdHelp.PerformClick()
                ' The keys go to the focused dialog through the X display: F1 asks for help, then
                ' Escape closes the dialog.
                Process.Start("xdotool", "key F1 Escape")
            End Sub, m_messages))
        ' The viewer runs as separate processes, so the test waits for both log lines to be
        ' written.
        Threading.Thread.Sleep(1000)
        Dim strPages() As String = IO.File.ReadAllLines(strLog)
        ' One page comes from the button and one from F1.
        Assert.Equal(2, strPages.Length)
        Assert.All(strPages, Sub(p) Assert.True(IO.File.Exists(p) AndAlso p.EndsWith("EditorLicensingMgr.htm")))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub CancelClosesWithoutWriting(ByVal byEscape As Boolean)
        SetProviders(m_editorCurrentVcncOther)
        Assert.True(RunProgram(
            Sub(f)
                f.cmbLicense.SelectedItem = "VCNC SIM"
                ' Escape is a real key press sent through xdotool, and the other case clicks the
                ' Cancel button.
                If byEscape Then Process.Start("xdotool", "key Escape") Else f.cmdCancel.PerformClick()
            End Sub, m_messages))
        ' The default value still names the Editor library, although another one was selected.
        Assert.Equal("PVEditorSIMLibrary.VEditorSIM", CurrentValue())
        Assert.Empty(m_messages)
    End Sub

End Class

''' <summary>
''' Sharing DialogTests' collection stops xUnit from running these tests in parallel with it, since
''' both rewrite the same key.
''' </summary>
<Collection("registry and display")>
Public Class CRegSettingsTests

    <Fact>
    Public Sub MissingKeyGivesTheDefaultAndSaveCreatesIt()
        ' With no key at all, GetMachineStringValue takes its early return and gives the default.
        SetProviders(Nothing)
        With New CRegSettings
            Assert.Equal("none", .GetMachineStringValue(KEY, vbNullString, "none"))
            ' vbNullString as the value name writes the key's default value, which CurrentValue
            ' reads back by "".
            .SaveMachineStringValue(KEY, vbNullString, "PVEditorSIMLibrary.VEditorSIM")
        End With
        Assert.Equal("PVEditorSIMLibrary.VEditorSIM", CurrentValue())
    End Sub

End Class
