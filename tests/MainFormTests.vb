' Drives the real MainForm against a user.cfg that each test writes under its own scratch data
' folder (LocalApplicationData is $XDG_DATA_HOME under Mono).
Public Class MainFormTests

    ''' <summary>
    ''' Every line ends in CRLF, including the last, and the tests derive variants from this text
    ''' with Replace, so each replaced fragment must appear in it exactly once.
    ''' </summary>
    Private Const Cfg As String = "g_show_hints on" & vbCrLf & "r_base_fov 50.625" & vbCrLf & "r_fullscreen on" & vbCrLf &
        "s_dialogs_volume 1.00" & vbCrLf & "s_effects_volume 0.90" & vbCrLf & "s_master_volume 0.70" & vbCrLf &
        "s_music_volume 0.80" & vbCrLf & "sensitivity 0.40" & vbCrLf

    ''' <summary>
    ''' Builds the path as dataHome, then the game folders, then the given subfolder, then user.cfg,
    ''' and creates any missing directories first. It returns the path so a test can read the saved
    ''' file back.
    ''' </summary>
    Private Shared Function WriteCfg(dataHome As String, folder As String, text As String) As String
        Dim cfgPath = Path.Combine(dataHome, "4A Games", "Metro Redux", folder, "user.cfg")
        Directory.CreateDirectory(Path.GetDirectoryName(cfgPath))
        File.WriteAllText(cfgPath, text)
        Return cfgPath
    End Function

    ''' <summary>
    ''' XDG_DATA_HOME is process-wide, so each call points the form at a fresh random folder and
    ''' replaces the previous test's one. It has to run before Shown, and before WriteCfg when the
    ''' file should be found.
    ''' </summary>
    Private Shared Function NewDataHome() As String
        Dim dataHome = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dataHome)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", dataHome)
        Return dataHome
    End Function

    ''' <summary>
    ''' The tests assert on field values straight after this returns, so the user.cfg has to be in
    ''' place before the form is created.
    ''' </summary>
    Private Shared Function Shown() As MetroLLRTweaks.MainForm
        Dim form As New MetroLLRTweaks.MainForm()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' The True argument searches nested containers as well. Indexing the result with (0) throws
    ''' when no control has the name, so a renamed control fails the test at this point.
    ''' </summary>
    Private Shared Function Find(form As Form, name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub LoadShowsTheValuesOfTheFileFoundAtAnyDepthButNotInABackup()
        Dim dataHome = NewDataHome()
        ' The file sits two folders below the data root, which tests that it is found at depth.
        Dim folder = Path.Combine("76561190000000000", "profile")
        WriteCfg(dataHome, folder, Cfg.Replace("r_fullscreen on", "r_fullscreen off"))
        ' Found after the copy above it, so only the "backup" rule keeps it from being the one read.
        WriteCfg(dataHome, Path.Combine(folder, "backup"), Cfg.Replace("50.625", "99"))
        Using form = Shown()
            Assert.Equal("50.625", Find(form, "tbr_base_fov").Text)
            ' Only the profile copy has fullscreen off, so this radio button shows which file was
            ' read.
            Assert.True(CType(Find(form, "rbr_fullscreenoff"), RadioButton).Checked)
            Assert.False(CType(Find(form, "rbr_fullscreenon"), RadioButton).Checked)
            Assert.Equal("1.00", Find(form, "tbdv").Text)
            Assert.Equal("0.90", Find(form, "tbev").Text)
            Assert.Equal("0.70", Find(form, "tbmv").Text)
            Assert.Equal("0.80", Find(form, "tbmusv").Text)
        End Using
    End Sub

    <Fact>
    Public Sub OutputRebuildsTheFileWithTheNewValues()
        WriteCfg(NewDataHome(), "76561190000000000", Cfg)
        Using form = Shown()
            Find(form, "tbr_base_fov").Text = "60"
            CType(Find(form, "rbr_fullscreenoff"), RadioButton).Checked = True
            Find(form, "tbdv").Text = "0.10"
            Find(form, "tbev").Text = "0.20"
            Find(form, "tbmv").Text = "0.30"
            Find(form, "tbmusv").Text = "0.40"
            CType(Find(form, "btnOutput"), Button).PerformClick()
            ' g_show_hints and sensitivity have no field on the form, yet they come back
            ' unchanged. The lines stay in file order and the final CRLF is kept.
            Assert.Equal("g_show_hints on" & vbCrLf & "r_base_fov 60" & vbCrLf & "r_fullscreen off" & vbCrLf &
                "s_dialogs_volume 0.10" & vbCrLf & "s_effects_volume 0.20" & vbCrLf & "s_master_volume 0.30" & vbCrLf &
                "s_music_volume 0.40" & vbCrLf & "sensitivity 0.40" & vbCrLf, Find(form, "tbOutput").Text)
            Assert.Equal("STATUS: Settings outputted.", Find(form, "lblStatus").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheOutputBoxAndLeavesTheFileReadOnly()
        Dim cfgPath = WriteCfg(NewDataHome(), "76561190000000000", Cfg)
        Using form = Shown()
            Find(form, "tbr_base_fov").Text = "70"
            CType(Find(form, "btnOutput"), Button).PerformClick()
            ' The line is added after Output, so the assertion below proves that Save writes the
            ' box as it stands and does not regenerate the text.
            Find(form, "tbOutput").Text &= "hand_edit 1" & vbCrLf
            CType(Find(form, "btnSave"), Button).PerformClick()
            Assert.Equal(Find(form, "tbOutput").Text, File.ReadAllText(cfgPath))
            Assert.True(New FileInfo(cfgPath).IsReadOnly)
            Assert.Equal("STATUS: SAVED!", Find(form, "lblStatus").Text)
        End Using
    End Sub

    <Fact>
    Public Sub WithNoUserCfgTheFieldsStayEmptyAndOutputSaysSo()
        NewDataHome()
        Using form = Shown()
            ' With no user.cfg anywhere under the data root, every text field stays empty.
            For Each name In {"tbr_base_fov", "tbdv", "tbev", "tbmv", "tbmusv"}
                Assert.Equal("", Find(form, name).Text)
            Next
            Assert.False(CType(Find(form, "rbr_fullscreenon"), RadioButton).Checked)
            Assert.False(CType(Find(form, "rbr_fullscreenoff"), RadioButton).Checked)
            ' Output says the file is missing in a message box, which the timer closes.
            Dim messages = 0
            ' PerformClick blocks until the modal message box closes. This timer's ticks run while
            ' the box is open, and each tick counts and closes every open form other than the main
            ' one.
            Using closer As New Timer With {.Interval = 200, .Enabled = True}
                AddHandler closer.Tick, Sub()
                                            For Each open In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList()
                                                messages += 1
                                                open.Close()
                                            Next
                                        End Sub
                CType(Find(form, "btnOutput"), Button).PerformClick()
            End Using
            ' Exactly one message confirms that Output raised a single box and no other form.
            Assert.Equal(1, messages)
            Assert.Equal("", Find(form, "tbOutput").Text)
        End Using
    End Sub

    <Fact>
    Public Sub LoadAndOutputTakeLfEndingsAMissingKeyAndNoBreakAtTheEnd()
        ' The file uses LF endings, has no s_dialogs_volume line and has no break after its last
        ' line.
        WriteCfg(NewDataHome(), "76561190000000000", "r_base_fov 50.625" & vbLf & "r_fullscreen on" & vbLf &
            "s_effects_volume 0.90" & vbLf & "s_master_volume 0.70" & vbLf & "s_music_volume 0.80")
        Using form = Shown()
            Assert.Equal("50.625", Find(form, "tbr_base_fov").Text)
            ' A key that is missing from the file leaves its field empty rather than filled with a
            ' default.
            Assert.Equal("", Find(form, "tbdv").Text)
            Assert.Equal("0.80", Find(form, "tbmusv").Text)
            Find(form, "tbdv").Text = "0.10"
            Find(form, "tbmusv").Text = "0.40"
            CType(Find(form, "btnOutput"), Button).PerformClick()
            ' The rebuilt text uses CRLF, adds no s_dialogs_volume line even though tbdv was set
            ' to 0.10, and leaves no break at the end because the file had none.
            Assert.Equal("r_base_fov 50.625" & vbCrLf & "r_fullscreen on" & vbCrLf & "s_effects_volume 0.90" & vbCrLf &
                "s_master_volume 0.70" & vbCrLf & "s_music_volume 0.40", Find(form, "tbOutput").Text)
        End Using
    End Sub
End Class
