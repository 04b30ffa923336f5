<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm買掛売掛明細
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
        Me.pgb進捗 = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'pgb進捗
        '
        Me.pgb進捗.Location = New System.Drawing.Point(12, 12)
        Me.pgb進捗.Maximum = 2
        Me.pgb進捗.Name = "pgb進捗"
        Me.pgb進捗.Size = New System.Drawing.Size(300, 20)
        '
        'Frm買掛売掛明細
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 44)
        Me.ControlBox = False
        Me.Controls.Add(Me.pgb進捗)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Frm買掛売掛明細"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "抽出中"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pgb進捗 As System.Windows.Forms.ProgressBar
End Class
