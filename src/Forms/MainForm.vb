' The main window edits the scan settings, saves each change straight into Config, and runs
' periodic scanning through a form Timer whose Tick calls Scanner.Scan. Start validates the
' inputs, locks the settings controls and sets the timer interval from the frequency in seconds;
' Stop halts the timer and unlocks them. Two flags, running and errors detected, are changed by
' start, stop, the scanner's error notifications and the clear-list button, and each change is
' followed by UpdateTrayIconText so the tray text matches. Scanner messages and the user's start
' and stop actions go to the activity log list view.
Imports System.IO
Imports System.Threading

Imports Classes

Namespace Forms
Public Class MainForm

#Region "Members"

    ''' <summary>
    ''' Declared WithEvents so the ActivityNotify handler further down is bound to this scanner.
    ''' Scan is only called from Timer_Tick.
    ''' </summary>
    Private WithEvents m_scanner As Scanner
    Private m_activityLogger As ActivityLogger
    Private m_trayMinimizer As TrayMinimizer

    ''' <summary>
    ''' Running is true between StartScanning and StopScanning. Errors detected is set by any error
    ''' notification and cleared only by a new start or by clearing the log list. Together the two
    ''' flags choose the tray text.
    ''' </summary>
    Private m_isRunning As Boolean = False
    Private m_errorsDetected As Boolean = False

#End Region


#Region "Constructors"

    ''' <summary>
    ''' Assigning the controls below raises their changed handlers, which write the same values back
    ''' to Config. The archive checkbox handler also shows or hides the archive format controls, but
    ''' CheckedChanged fires only if the loaded value differs from the checkbox's initial state.
    ''' </summary>
    Public Sub New()

        ' Under Mono, setting up the frequency box's mask raises its changed handler with the prompt
        ' text, which would overwrite the stored value, so it is read first.
        Dim scanFrequency As String = Config.ScanFrequency

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_scanner = New Scanner()
        m_activityLogger = New ActivityLogger(Me.ListViewActivityLog)
        ' The tray text starts empty here and is filled in by UpdateTrayIconText near the end of
        ' this constructor.
        m_trayMinimizer = New TrayMinimizer(Me, "", Nothing)

        ' Load settings from config file
        Me.TextBoxSource.Text = Config.Source
        Me.TextBoxDestination.Text = Config.Destination
        Me.TextBoxUnknown.Text = Config.Unknown
        Me.MaskedTextBoxScanFrequency.Text = scanFrequency
        Me.CheckBoxScanSubFolders.Checked = Config.ScanSubFolders
        Me.TextBoxFormats.Text = Config.MediaFormats
        Me.CheckBoxExtractFromArchives.Checked = Config.ExtractFromArchives
        Me.TextBoxArchiveFormats.Text = Config.ArchiveFormats

        ' Load scanning rules
        ScanningRules.Load()

        ' Update tray icon text
        UpdateTrayIconText()

        SetApplicationInfo()

    End Sub

#End Region


#Region "Private methods"

    ''' <summary>
    ''' False locks every settings control and Start and enables only Stop; True does the reverse,
    ''' so only one of Start and Stop is usable at a time. The clear-list button is not touched, so
    ''' the log can be cleared while scanning.
    ''' </summary>
    Private Sub ToggleControls(ByVal enabled As Boolean)

        Me.TextBoxSource.Enabled = enabled
        Me.TextBoxDestination.Enabled = enabled
        Me.TextBoxUnknown.Enabled = enabled
        Me.TextBoxFormats.Enabled = enabled

        Me.ButtonSource.Enabled = enabled
        Me.ButtonDestination.Enabled = enabled
        Me.ButtonUnknown.Enabled = enabled
        Me.ButtonStart.Enabled = enabled
        Me.ButtonStop.Enabled = Not enabled
        Me.ButtonRules.Enabled = enabled

        Me.CheckBoxScanSubFolders.Enabled = enabled
        Me.MaskedTextBoxScanFrequency.Enabled = enabled
        Me.CheckBoxExtractFromArchives.Enabled = enabled
        Me.TextBoxArchiveFormats.Enabled = enabled

    End Sub


    ''' <summary>
    ''' The frequency is in seconds, so "30" gives an interval of 30000 ms. Timer.Start does not
    ''' tick at once, so the first scan runs one full interval after the user presses Start.
    ''' Starting also clears the errors flag from any earlier run.
    ''' </summary>
    Private Sub StartScanning(ByVal scanFrequency As String)

        ' Set timer interval to scan frequency (after converting to milliseconds)
        Me.Timer.Interval = Convert.ToInt32(scanFrequency) * 1000

        ' Start scanning
        Timer.Start()

        ' Update status
        m_isRunning = True
        m_errorsDetected = False
        UpdateTrayIconText()
        UpdateActivityLog("Scanning started by user")

    End Sub


    ''' <summary>
    ''' The errors flag is left as it is, so a run that reported errors shows "[Stopped] - Errors
    ''' detected!" until the list is cleared or scanning restarts.
    ''' </summary>
    Private Sub StopScanning()

        ' Stop scanning
        Timer.Stop()

        ' Update status
        m_isRunning = False
        UpdateTrayIconText()
        UpdateActivityLog("Scanning stopped by user")

    End Sub


    ''' <summary>
    ''' Each running/errors combination gives its own suffix. For example, running with one error
    ''' reported gives the product name followed by " [Running] - Errors detected!".
    ''' </summary>
    Private Sub UpdateTrayIconText()

        Dim iconText As String = System.Windows.Forms.Application.ProductName

        If Not m_isRunning And Not m_errorsDetected Then
            m_trayMinimizer.TrayIconText = iconText & " [Stopped]"
        ElseIf Not m_isRunning And m_errorsDetected Then
            m_trayMinimizer.TrayIconText = iconText & " [Stopped] - Errors detected!"
        ElseIf m_isRunning And Not m_errorsDetected Then
            m_trayMinimizer.TrayIconText = iconText & " [Running]"
        ElseIf m_isRunning And m_errorsDetected Then
            m_trayMinimizer.TrayIconText = iconText & " [Running] - Errors detected!"
        Else
            m_trayMinimizer.TrayIconText = iconText & " [Status = ??]"
        End If

    End Sub


    ''' <summary>
    ''' Used only for the user's start and stop messages; scanner messages reach the logger directly
    ''' in Scanner_ActivityNotify.
    ''' </summary>
    Private Sub UpdateActivityLog(ByVal activity As String)

        m_activityLogger.LogActivity(activity)

    End Sub


    Private Sub SetApplicationInfo()

        Me.Text = System.Windows.Forms.Application.ProductName

    End Sub

#End Region


    ''' <summary>
    ''' The text box is only replaced when the user confirms with OK. Its TextChanged handler then
    ''' saves the path to Config.
    ''' </summary>
    Private Sub ButtonSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSource.Click

        Me.FolderBrowserDialogSource.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.FolderBrowserDialogSource.ShowNewFolderButton = True

        If Me.FolderBrowserDialogSource.ShowDialog() = DialogResult.OK Then
            Me.TextBoxSource.Text = Me.FolderBrowserDialogSource.SelectedPath
        End If

    End Sub

    Private Sub ButtonDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDestination.Click

        Me.FolderBrowserDialogDestination.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.FolderBrowserDialogDestination.ShowNewFolderButton = True

        If Me.FolderBrowserDialogDestination.ShowDialog() = DialogResult.OK Then
            Me.TextBoxDestination.Text = Me.FolderBrowserDialogDestination.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' This reuses the destination's dialog object, so it opens on whichever folder was last picked
    ''' for either field.
    ''' </summary>
    Private Sub ButtonUnknown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnknown.Click

        Me.FolderBrowserDialogDestination.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.FolderBrowserDialogDestination.ShowNewFolderButton = True

        If Me.FolderBrowserDialogDestination.ShowDialog() = DialogResult.OK Then
            Me.TextBoxUnknown.Text = Me.FolderBrowserDialogDestination.SelectedPath
        End If

    End Sub


    ''' <summary>
    ''' The checks run in order. The first failure shows a message and returns before any state
    ''' changes. The unknown folder and the archive formats are not required.
    ''' </summary>
    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click

        ' Check source location has been specified
        If String.IsNullOrEmpty(Me.TextBoxSource.Text) Then
            MessageBox.Show("The 'Source' folder has not been specified. Scanning cannot be started.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check destination location has been specified
        If String.IsNullOrEmpty(Me.TextBoxDestination.Text) Then
            MessageBox.Show("The 'Destination' folder has not been specified. Scanning cannot be started.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check source and destination are different
        If (Me.TextBoxSource.Text = Me.TextBoxDestination.Text) Then
            MessageBox.Show("'Source' and 'Destination' cannot be the same. Scanning cannot be started.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check frequency has been specified
        If String.IsNullOrEmpty(Me.MaskedTextBoxScanFrequency.Text) Then
            MessageBox.Show("The 'Scan frequency' value has not been specified. Scanning cannot be started.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check frequency is above zero, as the timer refuses a zero interval
        If Val(Me.MaskedTextBoxScanFrequency.Text) = 0 Then
            MessageBox.Show("The 'Scan frequency' value must be greater than zero. Scanning cannot be started.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check formats have been specified
        If String.IsNullOrEmpty(Me.TextBoxFormats.Text) Then
            MessageBox.Show("The 'Formats' value has not been specified. Scanning cannot be started.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The controls are locked before the timer starts, so settings cannot be edited while
        ' scans run.
        ToggleControls(False)

        ' Start scanning
        StartScanning(Me.MaskedTextBoxScanFrequency.Text)

    End Sub

    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click

        ' Stop scanning
        StopScanning()

        ' Enable/disable controls
        ToggleControls(True)

    End Sub

    Private Sub ButtonRules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRules.Click

        ' The dialog is modal, and a form shown with ShowDialog is not disposed on close, hence
        ' the explicit Dispose.
        Dim dlg As New ScanningRulesForm
        dlg.ShowDialog(Me)
        dlg.Dispose()

    End Sub

    Private Sub ButtonClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearList.Click

        ' Clearing the list is the only way to reset the errors flag without restarting, and it
        ' returns the tray text to plain running or stopped.
        Me.ListViewActivityLog.Items.Clear()
        m_errorsDetected = False
        UpdateTrayIconText()

    End Sub


    Private Sub TextBoxSource_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSource.TextChanged

        ' Empty text is not saved, so clearing a box keeps the previous Config value, although the
        ' start checks still see the empty box.
        If Not String.IsNullOrEmpty(Me.TextBoxSource.Text) Then
            Config.Source = Me.TextBoxSource.Text
        End If

    End Sub

    Private Sub TextBoxDestination_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDestination.TextChanged

        If Not String.IsNullOrEmpty(Me.TextBoxDestination.Text) Then
            Config.Destination = Me.TextBoxDestination.Text
        End If

    End Sub

    Private Sub TextBoxUnknown_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxUnknown.TextChanged

        If Not String.IsNullOrEmpty(Me.TextBoxUnknown.Text) Then
            Config.Unknown = Me.TextBoxUnknown.Text
        End If

    End Sub

    Private Sub CheckBoxScanSubFolders_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxScanSubFolders.CheckedChanged

        ' Checkbox states are saved unconditionally, unlike the text fields.
        Config.ScanSubFolders = Me.CheckBoxScanSubFolders.Checked

    End Sub

    Private Sub MaskedTextBoxScanFrequency_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskedTextBoxScanFrequency.TextChanged

        ' The non-empty guard also keeps an empty masked value from replacing the stored
        ' frequency.
        If Not String.IsNullOrEmpty(Me.MaskedTextBoxScanFrequency.Text) Then
            Config.ScanFrequency = Me.MaskedTextBoxScanFrequency.Text
        End If

    End Sub

    Private Sub TextBoxFormats_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxFormats.TextChanged

        If Not String.IsNullOrEmpty(Me.TextBoxFormats.Text) Then
            Config.MediaFormats = Me.TextBoxFormats.Text
        End If

    End Sub

    Private Sub CheckBoxExtractFromArchives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxExtractFromArchives.CheckedChanged

        Config.ExtractFromArchives = Me.CheckBoxExtractFromArchives.Checked
        ' The archive formats box and its label are shown only while extraction is enabled; the
        ' stored formats are kept either way.
        Me.TextBoxArchiveFormats.Visible = Me.CheckBoxExtractFromArchives.Checked
        Me.LabelArchiveFormats.Visible = Me.CheckBoxExtractFromArchives.Checked

    End Sub

    Private Sub TextBoxArchiveFormats_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxArchiveFormats.TextChanged

        If Not String.IsNullOrEmpty(Me.TextBoxArchiveFormats.Text) Then
            Config.ArchiveFormats = Me.TextBoxArchiveFormats.Text
        End If

    End Sub


    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        ' Each tick performs one scan. Results come back through the ActivityNotify handler below.
        m_scanner.Scan()

    End Sub


    ''' <summary>
    ''' Every notification is logged. An error also sets the flag, which stays set until scanning
    ''' restarts or the list is cleared.
    ''' </summary>
    Private Sub Scanner_ActivityNotify(ByVal activity As String, ByVal isError As Boolean) Handles m_scanner.ActivityNotify

        ' Log activity
        m_activityLogger.LogActivity(activity)

        ' Are we notifying of an error?
        If isError Then
            ' Update Tray Icon Text
            m_errorsDetected = True
            UpdateTrayIconText()
        End If

    End Sub


    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Ask user to confirm exit
        If (e.CloseReason = CloseReason.UserClosing) Then
            If MessageBox.Show("Are you sure you want to quit?", "Fluxee", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
            Else
                ' Remove Tray Icon, else it just hangs around after the application has been closed. Doesn't look right!
                m_trayMinimizer.TrayIconVisible = False
            End If
        End If

    End Sub

End Class
End Namespace
