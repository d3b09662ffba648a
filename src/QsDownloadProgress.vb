Imports System.IO

Public Class QsDownloadProgress

    Private _fn As String
    Private _fs As Long
    Private totalConvSize As String

    ''' <summary>
    ''' Picks the largest unit the size reaches (GB, MB, else KB) and formats to two decimals, so
    ''' 1572864 gives "1.50 MB" and 512 gives "0.50 KB"; zero or negative sizes give "0.00 KB".
    ''' </summary>
    Private Function ConvertFileSize(ByVal sz As Long) As String
        Dim convSize As String
        Dim convUnit As String
        Dim szD As Double

        If sz > 0 Then
            If sz >= 1073741824 Then
                szD = sz / 1073741824
                convUnit = "GB"
            ElseIf sz >= 1048576 Then
                szD = sz / 1048576
                convUnit = "MB"
            Else
                szD = sz / 1024
                convUnit = "KB"
            End If
            convSize = szD.ToString("0.00")
        Else
            convSize = "0.00"
            convUnit = "KB"
        End If

        Return convSize & " " & convUnit
    End Function



    Private Sub QsDownloadProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Filename.Text = Path.GetFileName(_fn)
        totalConvSize = ConvertFileSize(_fs)
        ' The bar counts in kilobytes rounded by CInt, so a 3072-byte file gives a maximum of 3.
        pgDownload.Maximum = CInt(_fs / 1024)
        pgDownload.Step = 1
        Filesize.Text = "0.00 KB / " & totalConvSize
    End Sub

    Sub UpdateDownloadedSize(ByVal dsz As Long)
        Filesize.Text = ConvertFileSize(dsz) & " / " & totalConvSize
        ' Clamping keeps the value within the bar's range if more bytes arrive than the size given
        ' at construction.
        pgDownload.Value = Math.Min(CInt(dsz / 1024), pgDownload.Maximum)
    End Sub

    Public Sub New(ByVal filename As String, ByVal filesize As Long)
        MyBase.New()
        InitializeComponent()
        ' Stored here and read only when the Load handler runs.
        _fn = filename
        _fs = filesize
    End Sub
End Class
