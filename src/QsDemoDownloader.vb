Imports System.Net


Module QsDemoDownloader

    Private Function GetTotalSize(ByVal qsDemoUri As Uri) As Long
        Dim request As WebRequest = WebRequest.Create(qsDemoUri)
        request.Method = "HEAD"
        Dim response As WebResponse = request.GetResponse()

        Dim fileSize As Long = 0
        Long.TryParse(response.Headers.Get("Content-Length"), fileSize)
        response.Close()

        Return fileSize
    End Function

    Sub Main()
        Dim qsDemoUri As New Uri(My.Settings.QsDemoUri)
        Dim exeFilePath As String
        Dim progressForm As QsDownloadProgress


        'ottengo la dimensione del file
        Dim totalSize As Long = GetTotalSize(qsDemoUri)
        Dim client As New WebClient()
        Dim downloadResult As ComponentModel.AsyncCompletedEventArgs = Nothing
        AddHandler client.DownloadFileCompleted, Sub(sender, e) downloadResult = e

        'scarico il file in temp
        exeFilePath = IO.Path.Combine(IO.Path.GetTempPath(), "cd-top18.exe")
        client.DownloadFileAsync(qsDemoUri, exeFilePath)

        'visualizzo la progress bar
        progressForm = New QsDownloadProgress(exeFilePath, totalSize)
        progressForm.Show()

        'fino a quando non ha completato il download mantengo l'heartbit
        While downloadResult Is Nothing
            Dim fileInfo As IO.FileInfo = New IO.FileInfo(exeFilePath)
            Dim downloadedSize As Long = fileInfo.Length
            progressForm.UpdateDownloadedSize(downloadedSize)

            'forzo il refresh della progress bar e rilascio il controllo alle altre app
            progressForm.Refresh()
            Application.DoEvents()
        End While

        'nascondo la progress bar
        progressForm.Close()
        If downloadResult.Error IsNot Nothing Then Throw downloadResult.Error

        'eseguo la versione valutativa
        System.Diagnostics.Process.Start(exeFilePath)

    End Sub

End Module
