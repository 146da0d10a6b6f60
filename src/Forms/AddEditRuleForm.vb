' A dialog for entering or editing a scan rule's name, phrases, exception, destination subfolder
' and file name pattern. The editing constructor shows the comma-joined phrases one per line. OK
' checks the required fields, joins the lines back with commas and builds a ScanRule. The form
' then closes, and the caller reads ChangedScanRule, where Nothing means no rule was confirmed.
Imports Classes

Namespace Forms
Public Class AddEditRuleForm
    ''' <summary>
    ''' Stays Nothing unless OK passes every check, so closing by Cancel or by the window itself
    ''' reports no change.
    ''' </summary>
    Private m_changedScanRule As ScanRule

    Public ReadOnly Property ChangedScanRule() As ScanRule
        Get
            Return m_changedScanRule
        End Get
    End Property

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        TextBoxName.Text = String.Empty
        TextBoxScanPhrases.Text = String.Empty
        TextBoxException.Text = String.Empty
        TextBoxDestinationSubFolder.Text = String.Empty

        m_changedScanRule = Nothing
    End Sub

    Public Sub New(ByVal name As String, ByVal scanPhrases As String, ByVal [exception] As String, ByVal destinationSubFolder As String, customFileNamePattern As String)
        InitializeComponent()
        TextBoxName.Text = name
        ' Phrases are stored comma-joined but edited one per line, e.g. "a,b" shows as two lines.
        TextBoxScanPhrases.Text = ExplodeScanPhrases(scanPhrases)
        TextBoxException.Text = [exception]
        TextBoxDestinationSubFolder.Text = destinationSubFolder
        TextBoxCustomFileNamePattern.Text = customFileNamePattern

        m_changedScanRule = Nothing
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        m_changedScanRule = Nothing
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Checks run in order, stop at the first empty required field and focus it; the exception
        ' and file name pattern may stay empty.
        If String.IsNullOrEmpty(TextBoxName.Text) Then
            MessageBox.Show("The 'Name' field cannot be empty.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TextBoxName.Focus()
        ElseIf String.IsNullOrEmpty(TextBoxScanPhrases.Text) Then
            MessageBox.Show("The 'Scan Phrases' field cannot be empty.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TextBoxScanPhrases.Focus()
        ElseIf String.IsNullOrEmpty(TextBoxDestinationSubFolder.Text) Then
            MessageBox.Show("The 'Destination Sub Folder' field cannot be empty.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TextBoxDestinationSubFolder.Focus()
        Else
            m_changedScanRule = New ScanRule(TextBoxName.Text, ImplodeScanPhrases(TextBoxScanPhrases.Text), TextBoxException.Text, TextBoxDestinationSubFolder.Text, TextBoxCustomFileNamePattern.Text)
            Me.Close()
        End If
    End Sub

    Private Sub ComboBoxPreDefinedPattern_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPreDefinedPattern.SelectedIndexChanged
        ' "[Rule Name]" takes the name typed when the pattern is picked, and later edits to the
        ' name do not update it.
        Me.TextBoxCustomFileNamePattern.Text = ComboBoxPreDefinedPattern.SelectedItem.Replace("[Rule Name]", TextBoxName.Text)
    End Sub

    Private Function ImplodeScanPhrases(ByVal scanPhrases As String) As String
        Dim phrases() As String, result As String = String.Empty
        ' Lines end in LF alone under Mono and in CrLf elsewhere, so this splits on LF and the
        ' Replace calls below strip a CR left at a line's end. Blank lines are skipped, and
        ' kept phrases are joined with commas untrimmed, e.g. "a" CrLf "b" CrLf CrLf gives "a,b".
        phrases = scanPhrases.Split(vbLf)

        For Each phrase In phrases
            If (Not String.IsNullOrEmpty(phrase.Trim())) Then
                If (String.IsNullOrEmpty(result)) Then
                    result = phrase.Replace(vbLf, "").Replace(vbCr, "")
                Else
                    result += "," + phrase.Replace(vbLf, "").Replace(vbCr, "")
                End If
            End If
        Next

        Return result
    End Function

    Private Function ExplodeScanPhrases(ByVal scanPhrases As String) As String
        ' Each comma becomes a line break, the reverse of ImplodeScanPhrases.
        Return scanPhrases.Replace(",", Environment.NewLine)
    End Function
End Class
End Namespace
