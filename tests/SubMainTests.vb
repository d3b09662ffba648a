Public Class SubMainTests

    ' The stand-in site that the test command serves on this machine.
    Private Const StandInUri As String = "http://127.0.0.1:8718/File_download/cd-top18.exe"

    <Fact>
    Public Sub DownloadsTheServedInstallerIntoTempAndStartsIt()
        Dim exeFilePath As String = IO.Path.Combine(IO.Path.GetTempPath(), "cd-top18.exe")
        Dim ranPath As String = IO.Path.ChangeExtension(exeFilePath, ".ran")
        IO.File.Delete(exeFilePath)
        IO.File.Delete(ranPath)
        Dim program As Reflection.Assembly = GetType(QsDownloadProgress).Assembly
        Dim settings As Configuration.ApplicationSettingsBase = program.GetType("QsDemoDownloader.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("QsDemoUri") = StandInUri

        program.EntryPoint.Invoke(Nothing, Nothing)

        Assert.Equal(New Net.WebClient().DownloadData(StandInUri), IO.File.ReadAllBytes(exeFilePath))
        Dim waited As Integer = 0
        While Not IO.File.Exists(ranPath) AndAlso waited < 30000
            Threading.Thread.Sleep(100)
            waited += 100
        End While
        Assert.True(IO.File.Exists(ranPath), "the downloaded installer was not started")
    End Sub

End Class
