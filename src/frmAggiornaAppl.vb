''' <summary>
''' Decides at construction whether an update exists by comparing a downloaded version string with
''' the running assembly's version, and stores the answer in Tag as "ON" or "OFF" for the caller to
''' read before showing the form. Load then fills the captions from CercaTraduzione and the text
''' from a downloaded readme. The update button starts an asynchronous archive download into the
''' temp folder. When it completes, the archive is extracted with SevenZip into a fresh temp
''' subfolder. When extraction finishes, the extracted AutoUpdate.exe is started with the
''' application folder as its argument and this process ends.
''' </summary>
Public Class frmAggiornaAppl
    Private newVersion As String
    Private WithEvents WC As New Net.WebClient


    Public Sub New()

        'chiamata obbligatoria da progettazione
        InitializeComponent()
        'implementare le eventuali funzioni supplementari successivamente a Initialize.

        ' Ritorna la stringa con la nuova versione
        newVersion = WC.DownloadString("http://updates.example/update_prog/update.dat")
        Dim arr_nVersione() As String = Split(newVersion, ".")

        Dim nVersione As String = arr_nVersione(0).PadLeft(3, "0") & arr_nVersione(1).PadLeft(3, "0") & _
            arr_nVersione(2).PadLeft(3, "0") & arr_nVersione(3).PadLeft(3, "0")

        Dim cVersione As String = My.Application.Info.Version.Major.ToString.PadLeft(3, "0") & My.Application.Info.Version.Minor.ToString.PadLeft(3, "0") & _
            My.Application.Info.Version.Build.ToString.PadLeft(3, "0") & My.Application.Info.Version.Revision.ToString.PadLeft(3, "0")

        If CLng(nVersione) > CLng(cVersione) Then
            Me.Tag = "ON"
        Else
            Me.Tag = "OFF"
        End If

    End Sub

    Private Sub frmAggiornaAppl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim readme As String = WC.DownloadString("http://updates.example/update_prog/readme.txt")
        lblIntestazione.Text = CercaTraduzione("04-001", info_setting.lingua)

        lblinfo.Text = readme
        btAggiorna.Text = CercaTraduzione("04-002", info_setting.lingua)
        btAnnulla.Text = CercaTraduzione("04-003", info_setting.lingua)

    End Sub

    Private Sub btAggiorna_Click(sender As Object, e As EventArgs) Handles btAggiorna.Click

        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor repaint before the file work starts.
        Application.DoEvents()
        Try
            Me.Cursor = Cursors.WaitCursor
            'Cancella file esistente
            IO.File.Delete(System.IO.Path.GetTempPath & "/update.zip")
            'download nuovo aggiornamento
            WC.DownloadFileAsync(New Uri("http://updates.example/update_prog/update.zip"), System.IO.Path.GetTempPath & "/update.zip")
            ' The icon stays visible until WC_DownloadFileCompleted hides it.
            iconWait1.Visible = True
        Catch ex As Exception
            MessageBox.Show(Err.Description, "D4K+Editor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Refresh()
            Me.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub WC_DownloadProgressChanged(sender As Object, e As Net.DownloadProgressChangedEventArgs) Handles WC.DownloadProgressChanged
        lblPercProg.Text = e.ProgressPercentage
        Application.DoEvents()
    End Sub

    Private Sub WC_DownloadFileCompleted(sender As Object, e As ComponentModel.AsyncCompletedEventArgs) Handles WC.DownloadFileCompleted
        WC.Dispose()
        iconWait1.Visible = False
        ' A failed or cancelled download leaves the folder as it is and closes the window.
        If e.Error IsNot Nothing OrElse e.Cancelled Then
            ' On a cancel with no error, e.Error?.Message is Nothing, so the box shows no text.
            MessageBox.Show(e.Error?.Message, "D4K+Editor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Me.Close()
            Exit Sub
        End If

        ' creo la cartella
        If IO.Directory.Exists(System.IO.Path.GetTempPath & "D4K+Editor") Then IO.Directory.Delete(System.IO.Path.GetTempPath & "D4K+Editor", True)
        ' Any earlier folder is removed with its contents first, so extraction starts from an
        ' empty folder.
        IO.Directory.CreateDirectory(System.IO.Path.GetTempPath & "D4K+Editor")
        Dim NuovaDirectory As String = System.IO.Path.GetTempPath & "D4K+Editor"
        Try
            ' estraggo
            SevenZip.SevenZipBase.SetLibraryPath(System.AppDomain.CurrentDomain.BaseDirectory() + "7z.dll")

            Dim ext_file As New SevenZip.SevenZipExtractor(System.IO.Path.GetTempPath & "update.zip")

            AddHandler ext_file.ExtractionFinished, AddressOf ext_ExtractionFinished

            ' Returns at once; ext_ExtractionFinished runs when extraction ends.
            ext_file.BeginExtractArchive(NuovaDirectory)

        Catch ex As Exception
            MessageBox.Show(String.Format("There's been a problem extracting that zip file.  {0}", ex.Message), "Error Extracting", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Me.Close()
        End Try
    End Sub

    Public Sub ext_ExtractionFinished()
        Me.Cursor = Cursors.Default
        ' End stops the process at once, so the updater is started just before it.
        Process.Start(System.IO.Path.GetTempPath & "D4K+Editor/AutoUpdate.exe", Application.StartupPath)
        End
    End Sub

    Private Sub btAnnulla_Click(sender As Object, e As EventArgs) Handles btAnnulla.Click
        Me.Close()
    End Sub
End Class
