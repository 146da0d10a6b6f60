' Sorts downloaded media files from the configured source folder into destination sub-folders
' chosen by the loaded scanning rules. Scan first optionally extracts archives found in the
' source. Then, for each configured media extension, it matches every found file by name through
' GetMatchingScanRule, builds a destination path (renamed by RenameFile when the rule has a
' pattern) and moves the file. Files with no matching rule go to the Unknown folder when one is
' set. Progress and failures, including the archive handler's, leave through the single
' ActivityNotify event.
Imports System.Text.RegularExpressions
Imports System.IO

Namespace Classes
    Public Class Scanner
        ''' <summary>
        ''' Declared WithEvents so ArchiveHandler_ActivityNotify can attach through its Handles
        ''' clause.
        ''' </summary>
        Private WithEvents m_archiveHandler As New ArchiveHandler

        ''' <summary>
        ''' isError is True only for unexpected exceptions and for files with no destination;
        ''' IOException failures on a move are reported with False.
        ''' </summary>
        Public Event ActivityNotify(ByVal activity As String, ByVal isError As Boolean)

        Public Sub Scan()
            ' extract archives to media formats
            If Config.ExtractFromArchives Then
                ' Extensions are split on commas without trimming, so a space after a comma
                ' becomes part of the search pattern.
                For Each archiveFormat As String In Config.ArchiveFormats.Split(",")
                    Dim archives As String()
                    If Config.ScanSubFolders Then
                        archives = Directory.GetFiles(Config.Source, "*." & archiveFormat, SearchOption.AllDirectories)
                    Else
                        archives = Directory.GetFiles(Config.Source, "*." & archiveFormat, SearchOption.TopDirectoryOnly)
                    End If

                    For Each archiveName As String In archives
                        ' Each archive is passed its own containing folder as the target, which
                        ' lies inside Source.
                        Dim downloadName As String = Path.GetDirectoryName(archiveName)
                        m_archiveHandler.ExractArchive(archiveName, downloadName)
                    Next
                Next
            End If

            ' scan and move media files
            For Each mediaFormat As String In Config.MediaFormats.Split(",")
                Dim files As String()
                If Config.ScanSubFolders Then
                    files = Directory.GetFiles(Config.Source, "*." & mediaFormat, SearchOption.AllDirectories)
                Else
                    files = Directory.GetFiles(Config.Source, "*." & mediaFormat, SearchOption.TopDirectoryOnly)
                End If

                ' The file list is taken before any move, so the moves made in this loop do not
                ' disturb the enumeration.
                For Each filePath As String In files
                    Dim fileName As String = Path.GetFileName(filePath)
                    Dim matchingScanRule As ScanRule = GetMatchingScanRule(fileName)

                    If matchingScanRule IsNot Nothing Then
                        Dim destination As String
                        ' RenameFile returns the name unchanged when the pattern cannot be
                        ' applied, so a rule with a pattern may still keep the original name.
                        If Not String.IsNullOrEmpty(matchingScanRule.CustomFileNamePattern) Then
                            ' For Destination "D:\Media", sub-folder "TV" and new name "Show
                            ' 1x02.mkv" this gives "D:\Media\TV\Show 1x02.mkv".
                            destination = String.Format("{0}\{1}\{2}", Config.Destination, matchingScanRule.DestinationSubFolder, RenameFile(fileName, matchingScanRule.CustomFileNamePattern))
                        Else
                            destination = String.Format("{0}\{1}\{2}", Config.Destination, matchingScanRule.DestinationSubFolder, fileName)
                        End If

                        ' create destination sub folder if it doesn't exist
                        If Not Directory.Exists(Config.Destination & "\" & matchingScanRule.DestinationSubFolder) Then
                            ' File.Move does not create folders, so the sub-folder is created
                            ' first; CreateDirectory also creates any missing parent folders.
                            Directory.CreateDirectory(Config.Destination & "\" & matchingScanRule.DestinationSubFolder)
                        End If

                        ' move the file
                        Try
                            ' File.Move throws IOException both when the source is locked and when
                            ' a file of that name already exists at the destination; either way
                            ' the file stays in Source for a later Scan.
                            File.Move(filePath, destination)
                            RaiseEvent ActivityNotify(String.Format("'{0}' successfully moved to '{1}'.", filePath, destination), False)
                        Catch ex As IOException
                            RaiseEvent ActivityNotify(String.Format("Cannot move '{0}' to the destination sub-folder. Is it perhaps still in use by the torrent client?", filePath), False)
                        Catch ex As Exception
                            RaiseEvent ActivityNotify(String.Format("ERROR: Exception occurred when trying to move '{0}'. {1}", filePath, ex.ToString), True)
                        End Try
                    Else
                        ' move files that don't have a matching scan rule to the Unknown sub-folder
                        If Not String.IsNullOrEmpty(Config.Unknown) Then
                            ' The Unknown folder is not created here; if it is missing, File.Move
                            ' throws DirectoryNotFoundException, which derives from IOException
                            ' and is reported as a non-error.
                            Dim unknownDestination As String = String.Format("{0}\{1}", Config.Unknown, fileName)
                            Try
                                File.Move(filePath, unknownDestination)
                                RaiseEvent ActivityNotify(String.Format("'{0}' successfully moved to '{1}'.", filePath, Config.Unknown), False)
                            Catch ex As IOException
                                RaiseEvent ActivityNotify(String.Format("Cannot move '{0}' to the unknown folder. {1}", filePath, ex.Message), False)
                            Catch ex As Exception
                                RaiseEvent ActivityNotify(String.Format("ERROR: Exception occurred when trying to move '{0}'. {1}", filePath, ex.ToString), True)
                            End Try
                        Else
                            ' With no Unknown folder configured the file is left where it is and
                            ' will be reported again on the next Scan.
                            RaiseEvent ActivityNotify(String.Format("ERROR: Could not determine destination sub-folder for '{0}'. Check the rule for this download.", filePath), True)
                        End If
                    End If
                Next
            Next
        End Sub

        Private Function GetMatchingScanRule(ByVal fileName As String) As ScanRule
            ' Upper-casing the name and each phrase makes the containment checks case-insensitive.
            fileName = fileName.ToUpper

            ' test all loaded scan rules to find a match
            For Each rule As ScanRule In ScanningRules.LoadedList.Values
                Dim match As Boolean = True
                For Each phrase As String In rule.ScanPhrases
                    ' An empty phrase is contained in every name, so it never rejects a file.
                    If Not fileName.Contains(phrase.ToUpper) Then
                        match = False
                        Exit For
                    End If
                Next

                If match Then
                    ' if the rule has an exception, test if it matches the file
                    ' -> for example '1080p' would be a typical exception for TV-shows but NOT for movies
                    If Not String.IsNullOrEmpty(rule.Exception) Then
                        ' The exception is one substring; a rejected file goes on to be tested
                        ' against the remaining rules.
                        If fileName.Contains(rule.Exception.ToUpper) Then
                            match = False
                        End If
                    End If
                End If

                If match Then Return rule
            Next

            Return Nothing
        End Function

        ''' <summary>
        ''' Fills [s]/[ss] and [e]/[ee] placeholders from the first S-two-digits-E-two-digits token
        ''' in the name and keeps the original extension.
        ''' </summary>
        Private Function RenameFile(ByVal fileName As String, ByVal customFileNamePattern As String) As String
            ' get the series number
            Dim seriesCode As Match = Regex.Match(fileName, "S\d\dE\d\d", RegexOptions.IgnoreCase)

            If seriesCode.Success Then
                Dim season As String
                Dim episode As String

                ' split season & series code
                Dim seasonEpisode As String = seriesCode.Value
                ' Remove(0, 1) drops the leading letter, so "S01E02" gives season "01" and episode
                ' "02".
                season = Regex.Match(seasonEpisode, "S\d\d", RegexOptions.IgnoreCase).Value.Remove(0, 1)
                episode = Regex.Match(seasonEpisode, "E\d\d", RegexOptions.IgnoreCase).Value.Remove(0, 1)

                ' Both parts are non-empty whenever the token matched. The extension comes from
                ' the last dot, which every name found by a "*.ext" pattern has.
                If Not String.IsNullOrEmpty(season) And Not String.IsNullOrEmpty(episode) Then
                    ' get file extension
                    Dim fileExt As String = fileName.Substring(fileName.LastIndexOf("."))

                    ' analyze custom pattern
                    Dim newFileName As String = customFileNamePattern

                    ' replacements
                    Dim seasonReplaced As String = String.Empty
                    Dim episodeReplaced As String = String.Empty

                    ' [s] takes precedence over [ss]: with pattern "Show [s]x[ee]" and S01E02,
                    ' Int16 conversion turns "01" into "1", [ee] keeps "02", and the result is
                    ' "Show 1x02" plus the extension.
                    If Regex.Match(customFileNamePattern, "\[s\]", RegexOptions.IgnoreCase).Success Then
                        seasonReplaced = Convert.ToInt16(season).ToString
                        newFileName = Regex.Replace(newFileName, "\[s\]", seasonReplaced, RegexOptions.IgnoreCase)
                    ElseIf Regex.Match(customFileNamePattern, "\[ss\]", RegexOptions.IgnoreCase).Success Then
                        seasonReplaced = season
                        newFileName = Regex.Replace(newFileName, "\[ss\]", seasonReplaced, RegexOptions.IgnoreCase)
                    End If

                    If Regex.Match(customFileNamePattern, "\[e\]", RegexOptions.IgnoreCase).Success Then
                        episodeReplaced = Convert.ToInt16(episode).ToString
                        newFileName = Regex.Replace(newFileName, "\[e\]", episodeReplaced, RegexOptions.IgnoreCase)
                    ElseIf Regex.Match(customFileNamePattern, "\[ee\]", RegexOptions.IgnoreCase).Success Then
                        episodeReplaced = episode
                        newFileName = Regex.Replace(newFileName, "\[ee\]", episodeReplaced, RegexOptions.IgnoreCase)
                    End If

                    ' add file extension and save the renamed file
                    If Not String.IsNullOrEmpty(seasonReplaced) And Not String.IsNullOrEmpty(episodeReplaced) Then
                        newFileName = newFileName & fileExt
                        fileName = newFileName
                    End If
                End If
            End If

            Return fileName
        End Function

        ''' <summary>
        ''' Re-raises archive messages so callers subscribe to one event for both extraction and
        ''' moving.
        ''' </summary>
        Private Sub ArchiveHandler_ActivityNotify(ByVal activity As String, ByVal isError As Boolean) Handles m_archiveHandler.ActivityNotify
            ' forward ActivityNotify event from ArchiveHandler
            RaiseEvent ActivityNotify(activity, isError)
        End Sub
    End Class
End Namespace
