Namespace Classes
    ''' <summary>
    ''' Moves the form from the taskbar to a tray icon when it is minimized. A double-click or the
    ''' Restore menu item brings it back.
    ''' </summary>
    Public Class TrayMinimizer
        Public WithEvents m_trayMenu As New ContextMenu
        ''' <summary>
        ''' Restore returns the form to this state. Set it to Maximized to restore maximized.
        ''' </summary>
        Public m_restoreWindowState As FormWindowState = FormWindowState.Normal
        Private WithEvents m_trayIcon As New NotifyIcon()
        Private WithEvents m_mainForm As Form
        Private m_visible As Boolean = True

        Public Sub New(ByVal mainForm As Form, Optional ByVal iconText As String = "", Optional ByVal icon As Icon = Nothing)
            m_mainForm = mainForm

            ' create the context menu for the tray icon
            m_trayMenu.MenuItems.Add("Restore", AddressOf Restore)
            m_trayMenu.MenuItems.Add("Close", AddressOf Close)

            ' set the event handlers
            AddHandler m_mainForm.SizeChanged, AddressOf Execute
            AddHandler m_trayIcon.DoubleClick, AddressOf Restore

            ' set the basic tray icon properties
            With m_trayIcon
                .Visible = False

                ' With no icon given, the tray shows the form's own icon.
                If IsNothing(icon) Then
                    .Icon = m_mainForm.Icon
                Else
                    .Icon = icon
                End If

                .Text = iconText
                .ContextMenu = m_trayMenu
            End With
        End Sub

        Public Property TrayIconText As String
            Get
                Return Me.m_trayIcon.Text
            End Get
            Set(ByVal value As String)
                ' NotifyIcon rejects tray text of 64 characters or more.
                Me.m_trayIcon.Text = value
            End Set
        End Property

        Public Property TrayIconVisible As Boolean
            Get
                Return Me.m_trayIcon.Visible
            End Get
            Set(ByVal value As Boolean)
                Me.m_trayIcon.Visible = value
            End Set
        End Property

#Region " -=[ Methods ]=- "
        ' Restores the program from the system tray.
        Private Sub Restore(ByVal sender As Object, ByVal e As EventArgs)
            m_mainForm.ShowInTaskbar = True
            m_visible = True
            m_trayIcon.Visible = False
            m_mainForm.WindowState = m_restoreWindowState
        End Sub

        ' Closes the program by closing the main window.
        Private Sub Close(ByVal sender As Object, ByVal e As EventArgs)
            m_mainForm.Close()
        End Sub

        ' Executes behavior for the tray icon when the main window is minimized.
        Private Sub Execute(ByVal sender As Object, ByVal e As EventArgs)
            ' m_visible keeps repeated SizeChanged events while minimized from hiding the form
            ' again. Restore, or the form leaving the minimized state any other way, re-arms it.
            If m_visible And m_mainForm.WindowState = FormWindowState.Minimized Then
                m_visible = False
                m_mainForm.ShowInTaskbar = False
                m_trayIcon.Visible = True
            ElseIf Not m_visible And m_mainForm.WindowState <> FormWindowState.Minimized Then
                m_mainForm.ShowInTaskbar = True
                m_visible = True
                m_trayIcon.Visible = False
            End If
        End Sub
#End Region

    End Class
End Namespace
