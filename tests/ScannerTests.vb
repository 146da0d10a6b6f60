''' <summary>
''' Runs Scanner.Scan over a fresh temporary tree and checks where files end up and what the scanner
''' reports. The constructor points Config at source, destination and unknown folders under that
''' root and saves four rules, and Dispose deletes the whole tree. xUnit makes a new instance for
''' each test, so every test starts from a clean tree. Each ActivityNotify is kept in m_notes, with
''' an E prefix for errors.
''' </summary>
Public Class ScannerTests
    Implements IDisposable

    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly m_notes As New List(Of String)
    Private ReadOnly m_scanner As New Scanner

    Public Sub New()
        Config.Source = Path.Combine(m_root, "source")
        Config.Destination = Path.Combine(m_root, "destination")
        Config.Unknown = Path.Combine(m_root, "unknown")
        Config.ScanSubFolders = True
        Config.MediaFormats = "mkv,avi"
        Config.ExtractFromArchives = False
        Config.ArchiveFormats = "zip"
        ' Destination is not created here; the scanner makes its sub folders as it moves files.
        Directory.CreateDirectory(Config.Source)
        Directory.CreateDirectory(Config.Unknown)

        Dim rules As New Dictionary(Of String, ScanRule)
        ' Show needs both show and 720p and is voided by 1080p. From S03E04, [S]x[EE] gives 3x04,
        ' and from S02E09, Season [s] Episode [e] gives Season 2 Episode 9, so a single letter
        ' drops the leading zero and a doubled one keeps two digits.
        rules.Add("Show", New ScanRule("Show", "show,720p", "1080p", "TV", "Show S[ss]E[ee]"))
        rules.Add("Series", New ScanRule("Series", "series", "", "Series", "Series Season [s] Episode [e]"))
        rules.Add("Film", New ScanRule("Film", "film", "", "Films", ""))
        rules.Add("Upper", New ScanRule("Upper", "upper", "", "Upper", "Upper [S]x[EE]"))
        ScanningRules.Save(rules)

        AddHandler m_scanner.ActivityNotify, Sub(activity, isError) m_notes.Add(If(isError, "E ", "  ") & activity)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_root, True)
    End Sub

    Private Function Source(ByVal name As String) As String
        Dim file As String = Path.Combine(Config.Source, name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' The file holds its own name as content, and parent folders are made so a name may
        ' include sub folders.
        IO.File.WriteAllText(file, name)
        Return file
    End Function

    Private Function Destination(ByVal ParamArray parts As String()) As String
        Return Path.Combine(Config.Destination, Path.Combine(parts))
    End Function

    <Fact>
    Public Sub MatchingFilesAreMovedAndRenamedOthersGoToUnknown()
        Source("The.Show.S01E05.720p.mkv")
        Source("Series.S02E09.avi")
        Source("a film.avi")
        ' This name holds both phrases but also 1080p, so it fails Show and lands in Unknown
        ' unchanged.
        Source("The.Show.S01E06.720p.1080p.mkv")
        Source("Upper.S03E04.mkv")

        m_scanner.Scan()

        Assert.True(IO.File.Exists(Destination("Upper", "Upper 3x04.mkv")))

        Assert.True(IO.File.Exists(Destination("TV", "Show S01E05.mkv")))
        Assert.True(IO.File.Exists(Destination("Series", "Series Season 2 Episode 9.avi")))
        ' Film has no pattern, so the file keeps its name.
        Assert.True(IO.File.Exists(Destination("Films", "a film.avi")))
        Assert.True(IO.File.Exists(Path.Combine(Config.Unknown, "The.Show.S01E06.720p.1080p.mkv")))
        Assert.Empty(Directory.GetFiles(Config.Source))
        ' One note per file.
        Assert.Equal(5, m_notes.Count)
    End Sub

    <Fact>
    Public Sub AnUnmatchedFileThatCannotMoveLeavesTheScanGoing()
        ' A file with the same name already in Unknown blocks the move; the note has no error
        ' prefix, and the film after it is still moved.
        IO.File.WriteAllText(Path.Combine(Config.Unknown, "junk.mkv"), "old")
        Dim junk As String = Source("junk.mkv")
        Source("a film.avi")

        m_scanner.Scan()

        Assert.True(IO.File.Exists(junk))
        Assert.True(IO.File.Exists(Destination("Films", "a film.avi")))
        Assert.StartsWith("  Cannot move", m_notes(0))
    End Sub

    <Fact>
    Public Sub UnmatchedFileIsAnErrorWithoutUnknown()
        ' An empty Unknown leaves the unmatched file in place with a single error note.
        Config.Unknown = ""
        Dim file As String = Source("nothing.mkv")

        m_scanner.Scan()

        Assert.True(IO.File.Exists(file))
        Assert.StartsWith("E ERROR: Could not determine destination", Assert.Single(m_notes))
    End Sub

    <Fact>
    Public Sub ArchivesAreUnpackedAndTheirMediaMovedInTheSameScan()
        Config.ExtractFromArchives = True
        Dim packed As String = Path.Combine(m_root, "packed")
        Directory.CreateDirectory(Path.Combine(packed, "inner"))
        IO.File.WriteAllText(Path.Combine(packed, "inner", "Film.One.mkv"), "film")
        Directory.CreateDirectory(Path.Combine(Config.Source, "download"))
        ' The zip sits in a sub folder and keeps an inner folder; its Film.One.mkv still matches
        ' the lowercase film phrase.
        IO.Compression.ZipFile.CreateFromDirectory(packed, Path.Combine(Config.Source, "download", "film.zip"))
        ' This is not a real archive, so extracting it fails with an error note while the rest of
        ' the scan goes on.
        IO.File.WriteAllText(Path.Combine(Config.Source, "broken.zip"), "not a zip")
        Source("Film.Two.avi")

        m_scanner.Scan()

        Assert.True(IO.File.Exists(Destination("Films", "Film.One.mkv")))
        Assert.True(IO.File.Exists(Destination("Films", "Film.Two.avi")))
        Assert.Contains(m_notes, Function(note) note.StartsWith("E ERROR: ") And note.Contains("broken.zip"))
        Assert.Contains(m_notes, Function(note) note.StartsWith("  ") And note.Contains("film.zip"))
    End Sub
End Class
