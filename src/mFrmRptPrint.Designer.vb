<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmRptPrint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.btn印刷 = New System.Windows.Forms.Button()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'picImage
        '
        Me.picImage.Location = New System.Drawing.Point(0, 0)
        Me.picImage.Size = New System.Drawing.Size(1012, 680)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picImage.Name = "picImage"
        '
        'btn印刷
        '
        Me.btn印刷.Location = New System.Drawing.Point(820, 688)
        Me.btn印刷.Size = New System.Drawing.Size(90, 28)
        Me.btn印刷.Text = "印刷"
        Me.btn印刷.Name = "btn印刷"
        '
        'btn戻る
        '
        Me.btn戻る.Location = New System.Drawing.Point(916, 688)
        Me.btn戻る.Size = New System.Drawing.Size(90, 28)
        Me.btn戻る.Text = "戻る"
        Me.btn戻る.Name = "btn戻る"
        '
        'mFrmRptPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btn印刷)
        Me.Controls.Add(Me.picImage)
        Me.ClientSize = New System.Drawing.Size(1012, 723)
        Me.CancelButton = Me.btn戻る
        Me.Text = "印刷プレビュー"
        Me.Name = "mFrmRptPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents btn印刷 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
End Class
