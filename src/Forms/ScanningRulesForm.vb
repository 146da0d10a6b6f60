' A Windows Forms dialog for listing, adding, editing and deleting scan rules, and for writing
' them back. On load it copies each rule from ScanningRules.LoadedList into a list view row, sorts
' the rows by name and sizes the columns. Add and edit go through AddEditRuleForm, and every
' change lives only in the rows until Save builds a name-keyed dictionary from them and passes it
' to ScanningRules.Save. Clicking a header marks its text with a "> " or "< " prefix, and
' m_SortingColumn remembers which header holds that prefix.
Imports Classes

Namespace Forms
Public Class ScanningRulesForm

    ''' <summary>
    ''' Stays Nothing until the first header click, because the initial name sort neither sets it
    ''' nor adds a prefix, so the first click on any column sorts ascending.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Index 0 is the item's own Text, and indexes 1 to 4 are its sub items.
    ''' </summary>
    Private Const COL_NAME As Integer = 0
    Private Const COL_SCAN_PHRASE As Integer = 1
    Private Const COL_EXCEPTION As Integer = 2
    Private Const COL_DEST_FOLDER As Integer = 3
    Private Const COL_CUSTOM_FILENAME_PATTERN As Integer = 4

    Private Sub AddItemToListView(ByVal scanRule As ScanRule)
        Dim item As New ListViewItem

        item.Text = scanRule.Name
        ' Sub items must stay in the COL_ order, because edit and save read them back by these
        ' indexes.
        item.SubItems.Add(scanRule.ScanPhrasesAsString)
        item.SubItems.Add(scanRule.Exception)
        item.SubItems.Add(scanRule.DestinationSubFolder)
        item.SubItems.Add(scanRule.CustomFileNamePattern)

        Me.ListViewScanningRules.Items.Add(item)
    End Sub

    Private Sub EditSelectedListViewItem()
        If Me.ListViewScanningRules.SelectedItems.Count > 0 Then
            Dim item As ListViewItem = Me.ListViewScanningRules.SelectedItems(0)
            ' The dialog is seeded with the row's current strings, and the scan phrases go in
            ' their joined string form.
            Dim form As New Forms.AddEditRuleForm(item.Text, item.SubItems(COL_SCAN_PHRASE).Text, item.SubItems(COL_EXCEPTION).Text, item.SubItems(COL_DEST_FOLDER).Text, item.SubItems(COL_CUSTOM_FILENAME_PATTERN).Text)
            form.ShowDialog(Me)

            ' If ChangedScanRule is Nothing, the row keeps its old values.
            If Not form.ChangedScanRule Is Nothing Then
                Me.ListViewScanningRules.SelectedItems(0).Text = form.ChangedScanRule.Name
                Me.ListViewScanningRules.SelectedItems(0).SubItems(COL_SCAN_PHRASE).Text = _
                    form.ChangedScanRule.ScanPhrasesAsString
                Me.ListViewScanningRules.SelectedItems(0).SubItems(COL_EXCEPTION).Text = form.ChangedScanRule.Exception
                Me.ListViewScanningRules.SelectedItems(0).SubItems(COL_DEST_FOLDER).Text = form.ChangedScanRule.DestinationSubFolder
                Me.ListViewScanningRules.SelectedItems(0).SubItems(COL_CUSTOM_FILENAME_PATTERN).Text = form.ChangedScanRule.CustomFileNamePattern
            End If
        End If
    End Sub

    Private Sub InitialSortListView()
        ' No header gets a prefix here, so the ColumnClick toggle logic starts from a clean state.
        Me.ListViewScanningRules.ListViewItemSorter = New ListViewComparer(COL_NAME, SortOrder.Ascending)
        Me.ListViewScanningRules.Sort()
    End Sub

    Private Sub ResizeListViewColumns()
        ' The loop stops at Count - 2 and skips the last column, because AutoFitLastColumn sets
        ' that width from the space that remains.
        For i As Integer = 0 To Me.ListViewScanningRules.Columns.Count - 2
            Me.ListViewScanningRules.AutoResizeColumn(i, ColumnHeaderAutoResizeStyle.ColumnContent)
        Next

        ' Content sizing can make a column narrower than these floors, so it is widened back. For
        ' example, a Name column sized to 60 becomes 105.
        If Me.ListViewScanningRules.Columns(COL_NAME).Width < 105 Then Me.ListViewScanningRules.Columns(COL_NAME).Width = 105
        If Me.ListViewScanningRules.Columns(COL_SCAN_PHRASE).Width < 81 Then Me.ListViewScanningRules.Columns(COL_SCAN_PHRASE).Width = 81
        If Me.ListViewScanningRules.Columns(COL_EXCEPTION).Width < 114 Then Me.ListViewScanningRules.Columns(COL_EXCEPTION).Width = 114
        If Me.ListViewScanningRules.Columns(COL_DEST_FOLDER).Width < 160 Then Me.ListViewScanningRules.Columns(COL_DEST_FOLDER).Width = 160

        AutoFitLastColumn()
    End Sub

    Private Sub AutoFitLastColumn()
        ' The last column takes what is left of the list view width, less 4. For example, a width
        ' of 700 with the other columns at 105+81+114+160=460 gives 700-460-4=236.
        Me.ListViewScanningRules.Columns(COL_CUSTOM_FILENAME_PATTERN).Width = _
            Me.ListViewScanningRules.Width - _
            (Me.ListViewScanningRules.Columns(COL_NAME).Width + Me.ListViewScanningRules.Columns(COL_SCAN_PHRASE).Width + _
             Me.ListViewScanningRules.Columns(COL_EXCEPTION).Width + Me.ListViewScanningRules.Columns(COL_DEST_FOLDER).Width) - _
             4
    End Sub

    Private Sub ScanningRulesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every row is added before sorting and resizing, so content widths are measured over all
        ' rules.
        For Each item As ScanRule In Classes.ScanningRules.LoadedList.Values
            AddItemToListView(item)
        Next

        InitialSortListView()
        ResizeListViewColumns()
    End Sub

    Private Sub ListViewScanningRules_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewScanningRules.ColumnClick
        Dim clicked_column As ColumnHeader = Me.ListViewScanningRules.Columns(e.Column)
        Dim new_sort_order As SortOrder

        ' Figure out the new sorting order.
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            new_sort_order = SortOrder.Ascending
        ElseIf clicked_column.Equals(m_SortingColumn) Then
            ' Same column. Switch the sort order.
            If m_SortingColumn.Text.StartsWith("> ") Then
                ' A "> " prefix means the column is currently ascending, so a repeat click flips
                ' it. For example, clicking Name gives "> Name" ascending, clicking again gives "<
                ' Name" descending, and a third click gives "> Name" again.
                new_sort_order = SortOrder.Descending
            Else
                new_sort_order = SortOrder.Ascending
            End If
            ' Remove the old sort indicator.
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        Else
            ' New column. Sort ascending.
            new_sort_order = SortOrder.Ascending
            ' Remove the old sort indicator.
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        ' Display the new sort order.
        m_SortingColumn = clicked_column
        ' Substring(2) above relies on every header held in m_SortingColumn carrying a
        ' two-character prefix, which these lines always add.
        If new_sort_order = SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' Create a comparer.
        Me.ListViewScanningRules.ListViewItemSorter = _
            New ListViewComparer(e.Column, new_sort_order)

        ' Sort.
        Me.ListViewScanningRules.Sort()
    End Sub

    Private Sub ListViewScanningRules_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewScanningRules.MouseDoubleClick
        Me.EditSelectedListViewItem()
    End Sub

    Private Sub ScanningRulesForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Only the last column is refitted, so the widths set by ResizeListViewColumns stay as
        ' they are.
        AutoFitLastColumn()
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Dim form As New Forms.AddEditRuleForm
        form.ShowDialog(Me)

        If Not form.ChangedScanRule Is Nothing Then
            ' Columns are resized again so that the new row's content is measured.
            AddItemToListView(form.ChangedScanRule)
            ResizeListViewColumns()
        End If
    End Sub

    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        EditSelectedListViewItem()
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If Me.ListViewScanningRules.SelectedItems.Count > 0 Then
            If MessageBox.Show(String.Format("Are you sure you want to delete '{0}'?", Me.ListViewScanningRules.SelectedItems(0).Text), _
            "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Only the first selected row is removed, and the removal reaches storage only if
                ' Save is pressed.
                Me.ListViewScanningRules.Items.RemoveAt(Me.ListViewScanningRules.SelectedItems(0).Index)
            End If
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Rows added, edited or deleted since load are discarded, because nothing is written to
        ' ScanningRules here.
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' The dictionary is built only from the current rows, so deleted rules are absent from
        ' what Save receives.
        Dim rulesDictionary As New Dictionary(Of String, ScanRule)

        For Each item As ListViewItem In Me.ListViewScanningRules.Items
            Dim scanRule As New ScanRule(item.Text, item.SubItems(COL_SCAN_PHRASE).Text, item.SubItems(COL_EXCEPTION).Text, item.SubItems(COL_DEST_FOLDER).Text, item.SubItems(COL_CUSTOM_FILENAME_PATTERN).Text)
            ' Rows are keyed by name, so two rules with the same name are refused before
            ' ScanningRules.Save runs, and the form stays open.
            If rulesDictionary.ContainsKey(item.Text) Then
                MessageBox.Show(String.Format("More than one rule is named '{0}'. Rename one of them before saving.", item.Text), "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            rulesDictionary.Add(item.Text, scanRule)
        Next

        ' The form closes only after a save that found no duplicate names.
        Classes.ScanningRules.Save(rulesDictionary)
        Me.Close()
    End Sub
End Class
End Namespace
