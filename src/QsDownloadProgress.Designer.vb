<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QsDownloadProgress
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QsDownloadProgress))
        Me.pgDownload = New System.Windows.Forms.ProgressBar
        Me.Filename = New System.Windows.Forms.Label
        Me.Filesize = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pgDownload
        '
        Me.pgDownload.Location = New System.Drawing.Point(101, 27)
        Me.pgDownload.Name = "pgDownload"
        Me.pgDownload.Size = New System.Drawing.Size(675, 14)
        Me.pgDownload.TabIndex = 0
        '
        'Filename
        '
        Me.Filename.AutoSize = True
        Me.Filename.Location = New System.Drawing.Point(101, 5)
        Me.Filename.Name = "Filename"
        Me.Filename.Size = New System.Drawing.Size(49, 13)
        Me.Filename.TabIndex = 1
        Me.Filename.Text = "Filename"
        '
        'Filesize
        '
        Me.Filesize.AutoSize = True
        Me.Filesize.Location = New System.Drawing.Point(782, 27)
        Me.Filesize.Name = "Filesize"
        Me.Filesize.Size = New System.Drawing.Size(41, 13)
        Me.Filesize.TabIndex = 2
        Me.Filesize.Text = "Filesize"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-3, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(97, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(102, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(471, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Al termine del download attendere qualche secondo per il lancio del setup della ve" & _
            "rsione valutativa."
        '
        'QsDownloadProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 63)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Filesize)
        Me.Controls.Add(Me.Filename)
        Me.Controls.Add(Me.pgDownload)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "QsDownloadProgress"
        Me.Text = "QsDemoDownloader"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pgDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents Filename As System.Windows.Forms.Label
    Friend WithEvents Filesize As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
