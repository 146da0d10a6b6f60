Namespace Classes
    Public Class ActivityLogger
        Private m_listView As ListView

        Public Sub New(ByVal listView As ListView)
            m_listView = listView
        End Sub

        ''' <summary>
        ''' Adds a row with the current date and time and the activity, whose tooltip shows the
        ''' whole text, and scrolls it into view.
        ''' </summary>
        Public Sub LogActivity(ByVal activity As String)
            Dim item As New ListViewItem(Date.Now.ToString)
            item.SubItems.Add(activity)
            item.ToolTipText = activity

            m_listView.Items.Add(item)
            item.EnsureVisible()
        End Sub
    End Class
End Namespace
