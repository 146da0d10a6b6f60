' Holds one file-sorting rule: the phrases a file name must contain, one excluded phrase, the
' destination sub-folder and an optional rename pattern. The comma-separated phrase text is split
' once in the constructor, and ScanPhrasesAsString rebuilds a comma-separated form from that
' array.
Namespace Classes
    Public Class ScanRule
        Public Sub New(ByVal name As String, ByVal scanPhrases As String, ByVal exeception As String, ByVal destinationSubFolder As String, ByVal customFileNamePattern As String)
            m_name = name
            ' Entries are not trimmed, so "Show, 720p" yields "Show" and " 720p" with its leading
            ' space, and an empty string yields a single empty phrase.
            Me.m_scanPhrases = scanPhrases.Split(","c)
            Me.m_exception = exeception
            Me.m_destinationSubFolder = destinationSubFolder
            Me.m_customFileNamePattern = customFileNamePattern
        End Sub

        Private m_name As String
        Public ReadOnly Property Name() As String
            Get
                Return m_name
            End Get
        End Property

        ''' <summary>
        ''' The same array instance is returned, so a caller that changes its elements changes this
        ''' rule's phrases.
        ''' </summary>
        Private m_scanPhrases As String()
        Public ReadOnly Property ScanPhrases() As String()
            Get
                Return m_scanPhrases
            End Get
        End Property
        Public ReadOnly Property ScanPhrasesAsString() As String
            Get
                Return ImplodeScanPhrases(m_scanPhrases)
            End Get
        End Property

        Private m_exception As String
        Public ReadOnly Property [Exception]() As String
            Get
                Return m_exception
            End Get
        End Property

        Private m_destinationSubFolder As String
        Public ReadOnly Property DestinationSubFolder() As String
            Get
                Return m_destinationSubFolder
            End Get
        End Property

        Private m_customFileNamePattern As String
        Public ReadOnly Property CustomFileNamePattern() As String
            Get
                Return m_customFileNamePattern
            End Get
        End Property

        ''' <summary>
        ''' Joins the phrases with commas, skipping any that are empty or only whitespace while
        ''' keeping the others untrimmed: {"Show", " ", "720p"} gives "Show,720p".
        ''' </summary>
        Private Shared Function ImplodeScanPhrases(ByVal scanPhrases As String()) As String
            Dim arrayAsString As String = String.Empty
            For Each phrase As String In scanPhrases
                If Not String.IsNullOrEmpty(phrase.Trim) Then
                    If String.IsNullOrEmpty(arrayAsString) Then
                        arrayAsString = phrase
                    Else
                        arrayAsString = arrayAsString & "," & phrase
                    End If
                End If
            Next

            Return arrayAsString
        End Function
    End Class
End Namespace
