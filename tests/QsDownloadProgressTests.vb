''' <summary>
''' Builds and shows a QsDownloadProgress for a given total, then checks the size label text in KB,
''' MB or GB and the progress bar value after each byte count is reported.
''' </summary>
Public Class QsDownloadProgressTests

    Private Shared Function Shown(ByVal totalSize As Long) As QsDownloadProgress
        Dim form As New QsDownloadProgress(IO.Path.Combine(IO.Path.GetTempPath(), "cd-top18.exe"), totalSize)
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub ShowsNameSizesInKbMbGbAndABarInKb()
        Using form As QsDownloadProgress = Shown(3L * 1073741824)
            Dim bar As ProgressBar = form.Controls("pgDownload")
            Assert.Equal("cd-top18.exe", form.Controls("Filename").Text)
            Assert.Equal("0.00 KB / 3.00 GB", form.Controls("Filesize").Text)

            form.UpdateDownloadedSize(1280)
            Assert.Equal("1.25 KB / 3.00 GB", form.Controls("Filesize").Text)
            ' The bar counts whole KB, so 1280 bytes, which is 1.25 KB, gives 1.
            Assert.Equal(1, bar.Value)

            form.UpdateDownloadedSize(5L * 1048576 + 256 * 1024)
            Assert.Equal("5.25 MB / 3.00 GB", form.Controls("Filesize").Text)
            ' 5 MB plus 256 KB is 5376 KB, shown as 5.25 MB.
            Assert.Equal(5376, bar.Value)

            form.UpdateDownloadedSize(4L * 1073741824)
            Assert.Equal("4.00 GB / 3.00 GB", form.Controls("Filesize").Text)
            ' Past the total, the label shows the real 4.00 GB, but the bar stops at the 3 GB
            ' total, which is 3145728 KB.
            Assert.Equal(3 * 1048576, bar.Value)
        End Using
    End Sub

    <Fact>
    Public Sub AZeroTotalShowsZeroKbAndKeepsTheBarEmpty()
        Using form As QsDownloadProgress = Shown(0)
            Dim bar As ProgressBar = form.Controls("pgDownload")
            Assert.Equal("0.00 KB / 0.00 KB", form.Controls("Filesize").Text)

            form.UpdateDownloadedSize(2048)
            Assert.Equal("2.00 KB / 0.00 KB", form.Controls("Filesize").Text)
            ' With a zero total, the bar stays empty even after 2 KB.
            Assert.Equal(0, bar.Value)
        End Using
    End Sub

End Class
