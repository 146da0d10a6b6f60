''' <summary>
''' Drives the main window, the tray minimizer and the rule dialogs through their controls, then
''' checks what reaches Config and the saved scanning rules. Controls are looked up by name with
''' Find and used late-bound, and buttons are pressed with PerformClick. MessageShownBy catches the
''' message box that a click opens, so a test can read its caption without anyone closing it. Tests
''' seed Config or ScanningRules first, because the forms read them when they are built or shown.
''' </summary>
Public Class FormTests
    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Object
        ' Searches nested containers too and takes the first match, throwing if no control has the
        ' name; returning Object lets callers use Text, Checked or PerformClick late-bound.
        Return form.Controls.Find(name, True)(0)
    End Function

    ' With no window manager under Xvfb, a restored window raises no SizeChanged by itself.
    Private Class RestoredByWindowManager
        Inherits Form

        Public Sub Restore()
            WindowState = FormWindowState.Normal
            ' Raising SizeChanged by hand lets the tray minimizer react to the restore as it would
            ' under a window manager.
            OnSizeChanged(EventArgs.Empty)
        End Sub
    End Class

    ' Clicks the button and closes the message box that the click shows, returning its caption.
    Private Shared Function MessageShownBy(ByVal button As Button) As String
        Dim caption As String = Nothing
        ' A Forms timer ticks on the UI thread, so its tick can only run while the message box's
        ' own modal loop pumps messages inside PerformClick.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        If open.Modal Then
                                            caption = open.Text
                                            ' Stopped before closing, so a later tick cannot close
                                            ' another form.
                                            closer.Stop()
                                            open.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        button.PerformClick()
        closer.Dispose()
        ' Stays Nothing when the click returns without showing a modal window.
        Return caption
    End Function

    <Fact>
    Public Sub MainWindowShowsConfigValues()
        ' Set before New because this test reads the controls without showing the form, so they
        ' must be filled while it is built.
        Config.Source = "/data/in"
        Config.Destination = "/data/out"
        Config.Unknown = "/data/unknown"
        Config.ScanFrequency = "15"
        Config.ScanSubFolders = True
        Config.MediaFormats = "mkv"
        Config.ExtractFromArchives = True
        Config.ArchiveFormats = "zip"

        Using form As New Forms.MainForm
            Assert.Equal("/data/in", Find(form, "TextBoxSource").Text)
            Assert.Equal("/data/out", Find(form, "TextBoxDestination").Text)
            Assert.Equal("/data/unknown", Find(form, "TextBoxUnknown").Text)
            Assert.Equal("15", Find(form, "MaskedTextBoxScanFrequency").Text)
            Assert.True(Find(form, "CheckBoxScanSubFolders").Checked)
            Assert.Equal("mkv", Find(form, "TextBoxFormats").Text)
            Assert.True(Find(form, "CheckBoxExtractFromArchives").Checked)
            Assert.Equal("zip", Find(form, "TextBoxArchiveFormats").Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnknownBoxReachesConfig()
        Using form As New Forms.MainForm
            Find(form, "TextBoxUnknown").Text = "/data/elsewhere"
            ' No save or close is needed, because editing the box changes Config at once.
            Assert.Equal("/data/elsewhere", Config.Unknown)
        End Using
    End Sub

    <Fact>
    Public Sub StartAndStopAreLoggedAndToggleTheSettings()
        Config.Source = "/data/in"
        Config.Destination = "/data/out"
        Config.ScanFrequency = "60"
        Config.MediaFormats = "mkv"

        Using form As New Forms.MainForm
            form.Show()
            Dim log As ListView = Find(form, "ListViewActivityLog")

            Find(form, "ButtonStart").PerformClick()
            ' The newest row is last; sub item 1 holds the activity text, next to the time in sub
            ' item 0.
            Assert.Equal("Scanning started by user", log.Items(log.Items.Count - 1).SubItems(1).Text)
            Assert.False(Find(form, "TextBoxFormats").Enabled)
            Assert.True(Find(form, "ButtonStop").Enabled)

            Find(form, "ButtonStop").PerformClick()
            Assert.Equal("Scanning stopped by user", log.Items(log.Items.Count - 1).SubItems(1).Text)
            Assert.True(Find(form, "TextBoxFormats").Enabled)

            ' A frequency of 0 is refused: the click shows an Error box, Start stays enabled and
            ' no row is logged, so the last row is still the stop message.
            Find(form, "MaskedTextBoxScanFrequency").Text = "0"
            Assert.Equal("Error", MessageShownBy(Find(form, "ButtonStart")))
            Assert.True(Find(form, "ButtonStart").Enabled)
            Assert.Equal("Scanning stopped by user", log.Items(log.Items.Count - 1).SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub MinimizingMovesTheWindowToTheTrayAndRestoreBringsItBack()
        Using form As New Form
            Dim tray As New TrayMinimizer(form, "tray")
            ' Minimized before Show, so the window comes up minimized and goes straight to the
            ' tray.
            form.WindowState = FormWindowState.Minimized
            form.Show()

            Assert.False(form.ShowInTaskbar)
            Assert.True(tray.TrayIconVisible)

            ' The first tray menu item restores the window, puts it back in the taskbar and hides
            ' the icon.
            tray.m_trayMenu.MenuItems(0).PerformClick()
            Assert.True(form.ShowInTaskbar)
            Assert.False(tray.TrayIconVisible)
            Assert.Equal(FormWindowState.Normal, form.WindowState)
        End Using

        ' Restored without the tray icon, as from a window switch
        Using form As New RestoredByWindowManager
            Dim tray As New TrayMinimizer(form, "tray")
            form.WindowState = FormWindowState.Minimized
            form.Show()
            form.Restore()
            Assert.True(form.ShowInTaskbar)
            Assert.False(tray.TrayIconVisible)
        End Using
    End Sub

    <Fact>
    Public Sub RulesDialogListsByNameSavesAndCancels()
        ' B is added before A so the check below shows that the dialog sorts rows by name, not by
        ' saved order.
        Dim rules As New Dictionary(Of String, ScanRule)
        rules.Add("B", New ScanRule("B", "b", "", "B", ""))
        rules.Add("A", New ScanRule("A", "a", "", "A", ""))
        ScanningRules.Save(rules)

        Using form As New Forms.ScanningRulesForm
            form.Show()
            Dim list As ListView = Find(form, "ListViewScanningRules")
            Assert.Equal("A", list.Items(0).Text)
            Assert.Equal("B", list.Items(1).Text)

            ' Renaming in the list and then cancelling leaves the saved rules untouched.
            list.Items(0).Text = "C"
            Find(form, "ButtonCancel").PerformClick()
        End Using
        Assert.True(ScanningRules.LoadedList.ContainsKey("A"))

        Using form As New Forms.ScanningRulesForm
            form.Show()
            Dim list As ListView = Find(form, "ListViewScanningRules")
            ' A name that another rule already has is refused with an Error box, the dialog stays
            ' open and the saved keys keep their order.
            list.Items(0).Text = "B"
            Assert.Equal("Error", MessageShownBy(Find(form, "ButtonSave")))
            Assert.True(form.Visible)
            Assert.Equal({"B", "A"}, ScanningRules.LoadedList.Keys)

            list.Items(0).Text = "C"
            Find(form, "ButtonSave").PerformClick()
        End Using
        ' After saving, the keys follow the dialog's row order, so the renamed first row comes
        ' first.
        Assert.Equal({"C", "B"}, ScanningRules.LoadedList.Keys)
    End Sub

    <Fact>
    Public Sub RuleDialogFillsThePatternAndJoinsThePhrases()
        Using form As New Forms.AddEditRuleForm
            form.Show()
            Find(form, "TextBoxName").Text = "Show"
            ' The name is set first because the pattern at index 0 is built from it: Show plus
            ' S[ss]E[ee].
            Find(form, "ComboBoxPreDefinedPattern").SelectedIndex = 0
            Assert.Equal("Show S[ss]E[ee]", Find(form, "TextBoxCustomFileNamePattern").Text)

            ' One phrase per line; the empty middle line is dropped from the rule's phrases.
            Find(form, "TextBoxScanPhrases").Text = "show" & vbLf & vbLf & "720p"
            Find(form, "TextBoxDestinationSubFolder").Text = "TV"
            Find(form, "ButtonOK").PerformClick()

            Assert.Equal("Show", form.ChangedScanRule.Name)
            Assert.Equal({"show", "720p"}, form.ChangedScanRule.ScanPhrases)
        End Using
    End Sub
End Class
