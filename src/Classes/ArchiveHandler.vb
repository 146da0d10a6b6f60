Imports SharpCompress.Archives
Imports SharpCompress.Common

Namespace Classes
    Public Class ArchiveHandler
        Public Event ActivityNotify(ByVal activity As String, ByVal isError As Boolean)

        ''' <summary>
        ''' Writes every file of the archive into the folder, keeping the archive's own sub folders
        ''' and overwriting. An archive that cannot be read is reported, not thrown.
        ''' </summary>
        Public Sub ExractArchive(ByVal archiveName As String, ByVal destinationFolder As String)
            Try
                Using archive As IArchive = ArchiveFactory.Open(archiveName, Nothing)
                    Dim options As New ExtractionOptions With {.ExtractFullPath = True, .Overwrite = True}
                    For Each entry As IArchiveEntry In archive.Entries
                        If Not entry.IsDirectory Then
                            entry.WriteToDirectory(destinationFolder, options)
                        End If
                    Next
                End Using
                RaiseEvent ActivityNotify(String.Format("'{0}' successfully extracted to '{1}'.", archiveName, destinationFolder), False)
            Catch ex As Exception
                RaiseEvent ActivityNotify(String.Format("ERROR: Could not extract '{0}'. Is it perhaps still downloading? {1}", archiveName, ex.Message), True)
            End Try
        End Sub
    End Class
End Namespace
