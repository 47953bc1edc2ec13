' Stand-in for SevenZipSharp (namespace SevenZip), which no registry here serves and whose 7z.dll
' is a Windows DLL. It hands the work to System.IO.Compression: zip archives only, the members
' that frmAggiornaAppl calls only.
Imports System.IO.Compression
Imports System.Threading

Public Class SevenZipBase
    Private Shared libraryPath As String

    ''' <summary>Accepts the path; this stand-in needs no native library.</summary>
    Public Shared Sub SetLibraryPath(path As String)
        libraryPath = path
    End Sub
End Class

Public Class SevenZipExtractor
    Private ReadOnly archive As String

    Public Event ExtractionFinished As EventHandler(Of EventArgs)

    Public Sub New(archiveFullName As String)
        archive = archiveFullName
    End Sub

    ''' <summary>
    ''' Extracts on a worker thread and raises ExtractionFinished through the caller's
    ''' synchronization context, so a handler added after this call still hears it.
    ''' </summary>
    Public Sub BeginExtractArchive(directory As String)
        Dim caller = If(SynchronizationContext.Current, New SynchronizationContext)
        Dim worker As New Thread(
            Sub()
                ZipFile.ExtractToDirectory(archive, directory)
                caller.Post(Sub(state) RaiseEvent ExtractionFinished(Me, EventArgs.Empty), Nothing)
            End Sub)
        worker.IsBackground = True
        worker.Start()
    End Sub
End Class
