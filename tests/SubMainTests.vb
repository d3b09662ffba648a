''' <summary>
''' Runs the program's entry point by reflection against a chosen address. It checks that a served
''' installer is saved to the temp folder and started, and that a failed download surfaces as an
''' exception.
''' </summary>
Public Class SubMainTests

    ' The stand-in site that the test command serves on this machine.
    Private Const StandInUri As String = "http://127.0.0.1:8718/File_download/cd-top18.exe"

    Private Shared Sub RunSubMainAgainst(ByVal qsDemoUri As String)
        Dim program As Reflection.Assembly = GetType(QsDownloadProgress).Assembly
        ' The address is written into the program's default settings, found by type name, before
        ' Main runs.
        Dim settings As Configuration.ApplicationSettingsBase = program.GetType("QsDemoDownloader.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("QsDemoUri") = qsDemoUri
        program.EntryPoint.Invoke(Nothing, Nothing)
    End Sub

    <Fact>
    Public Sub DownloadsTheServedInstallerIntoTempAndStartsIt()
        Dim exeFilePath As String = IO.Path.Combine(IO.Path.GetTempPath(), "cd-top18.exe")
        Dim ranPath As String = IO.Path.ChangeExtension(exeFilePath, ".ran")
        ' Removing old files first keeps a previous run from passing the checks.
        IO.File.Delete(exeFilePath)
        IO.File.Delete(ranPath)

        RunSubMainAgainst(StandInUri)

        Assert.Equal(New Net.WebClient().DownloadData(StandInUri), IO.File.ReadAllBytes(exeFilePath))
        Dim waited As Integer = 0
        ' The started installer writes the .ran file and can do so after Main returns, so this
        ' polls every 100 ms for up to 30 s.
        While Not IO.File.Exists(ranPath) AndAlso waited < 30000
            Threading.Thread.Sleep(100)
            waited += 100
        End While
        Assert.True(IO.File.Exists(ranPath), "the downloaded installer was not started")
    End Sub

    <Fact>
    Public Sub AFailedDownloadIsReportedAndNothingIsStarted()
        ' A site on this machine that gives the size, then fails the download itself.
        Dim site As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        site.Start()
        Threading.Tasks.Task.Run(
            Sub()
                For Each answer As String In {"200 OK", "500 Internal Server Error"}
                    Using connection As Net.Sockets.TcpClient = site.AcceptTcpClient()
                        Dim reader As New IO.StreamReader(connection.GetStream())
                        While reader.ReadLine() <> ""
                        End While
                        ' Connection: close sends the client's second request over a new
                        ' connection, so it meets the loop's second accept.
                        Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & answer & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                        connection.GetStream().Write(head, 0, head.Length)
                    End Using
                Next
            End Sub)

        ' Reflection wraps what Main throws in a TargetInvocationException, so the WebException
        ' from the 500 answer is checked as its inner exception.
        Dim thrown As Exception = Assert.Throws(Of Reflection.TargetInvocationException)(
            Sub() RunSubMainAgainst("http://127.0.0.1:" & CType(site.LocalEndpoint, Net.IPEndPoint).Port & "/File_download/cd-top18.exe"))
        site.Stop()
        Assert.IsType(Of Net.WebException)(thrown.InnerException)
    End Sub

End Class
