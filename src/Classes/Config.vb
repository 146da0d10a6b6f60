Namespace Classes
    ''' <summary>
    ''' The settings shared by the main window and the scanner, kept in My.Settings.
    ''' </summary>
    Public Class Config
        ''' <summary>
        ''' Each property reads and writes My.Settings directly on every access, with no copy held
        ''' here, so a value set by one caller is what the next caller reads.
        ''' </summary>
        Public Shared Property Source As String
            Get
                Return My.Settings.Source
            End Get
            Set(ByVal value As String)
                My.Settings.Source = value
            End Set
        End Property

        Public Shared Property Destination As String
            Get
                Return My.Settings.Destination
            End Get
            Set(ByVal value As String)
                My.Settings.Destination = value
            End Set
        End Property

        ''' <summary>
        ''' The scanner tests show that an empty Unknown leaves unmatched files where they are and
        ''' reports each one as an error, while a folder path makes them move there.
        ''' </summary>
        Public Shared Property Unknown As String
            Get
                Return My.Settings.Unknown
            End Get
            Set(ByVal value As String)
                My.Settings.Unknown = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text, not as a number; the main window shows it in a masked box and refuses a
        ''' value of 0 when scanning is started.
        ''' </summary>
        Public Shared Property ScanFrequency As String
            Get
                Return My.Settings.ScanFrequency
            End Get
            Set(ByVal value As String)
                My.Settings.ScanFrequency = value
            End Set
        End Property

        Public Shared Property ScanSubFolders As Boolean
            Get
                Return My.Settings.ScanSubFolders
            End Get
            Set(ByVal value As Boolean)
                My.Settings.ScanSubFolders = value
            End Set
        End Property

        ''' <summary>
        ''' A comma-separated list of extensions without dots, such as mkv,avi; ArchiveFormats below
        ''' uses the same form.
        ''' </summary>
        Public Shared Property MediaFormats As String
            Get
                Return My.Settings.MediaFormats
            End Get
            Set(ByVal value As String)
                My.Settings.MediaFormats = value
            End Set
        End Property

        ''' <summary>
        ''' When true, a scan unpacks archives first, so their media is moved in the same pass.
        ''' </summary>
        Public Shared Property ExtractFromArchives As Boolean
            Get
                Return My.Settings.ExtractFromArchives
            End Get
            Set(ByVal value As Boolean)
                My.Settings.ExtractFromArchives = value
            End Set
        End Property

        Public Shared Property ArchiveFormats As String
            Get
                Return My.Settings.ArchiveFormats
            End Get
            Set(ByVal value As String)
                My.Settings.ArchiveFormats = value
            End Set
        End Property
    End Class
End Namespace
