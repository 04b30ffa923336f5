Namespace frmDENP_DISP

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmDENP_DISP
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
        Me.lbl伝票種別 = New System.Windows.Forms.Label()
        Me.lbl店舗 = New System.Windows.Forms.Label()
        Me.lbl仕入先 = New System.Windows.Forms.Label()
        Me.lbl日付 = New System.Windows.Forms.Label()
        Me.lbl伝票番号 = New System.Windows.Forms.Label()
        Me.dgv明細 = New System.Windows.Forms.DataGridView()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.SuspendLayout()
        '
        'lbl伝票種別
        '
        Me.lbl伝票種別.Location = New System.Drawing.Point(12, 12)
        Me.lbl伝票種別.Size = New System.Drawing.Size(200, 22)
        Me.lbl伝票種別.Name = "lbl伝票種別"
        '
        'lbl店舗
        '
        Me.lbl店舗.Location = New System.Drawing.Point(12, 40)
        Me.lbl店舗.Size = New System.Drawing.Size(300, 22)
        Me.lbl店舗.Name = "lbl店舗"
        '
        'lbl仕入先
        '
        Me.lbl仕入先.Location = New System.Drawing.Point(320, 40)
        Me.lbl仕入先.Size = New System.Drawing.Size(400, 22)
        Me.lbl仕入先.Name = "lbl仕入先"
        '
        'lbl日付
        '
        Me.lbl日付.Location = New System.Drawing.Point(12, 68)
        Me.lbl日付.Size = New System.Drawing.Size(300, 22)
        Me.lbl日付.Name = "lbl日付"
        '
        'lbl伝票番号
        '
        Me.lbl伝票番号.Location = New System.Drawing.Point(320, 68)
        Me.lbl伝票番号.Size = New System.Drawing.Size(300, 22)
        Me.lbl伝票番号.Name = "lbl伝票番号"
        '
        'dgv明細
        '
        Me.dgv明細.Location = New System.Drawing.Point(12, 96)
        Me.dgv明細.Size = New System.Drawing.Size(988, 420)
        Me.dgv明細.ReadOnly = True
        Me.dgv明細.AllowUserToAddRows = False
        Me.dgv明細.RowHeadersVisible = False
        Me.dgv明細.Name = "dgv明細"
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 520)
        Me.CntFP.Size = New System.Drawing.Size(1016, 100)
        Me.CntFP.Name = "CntFP"
        '
        'mFrmDENP_DISP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.dgv明細)
        Me.Controls.Add(Me.lbl伝票番号)
        Me.Controls.Add(Me.lbl日付)
        Me.Controls.Add(Me.lbl仕入先)
        Me.Controls.Add(Me.lbl店舗)
        Me.Controls.Add(Me.lbl伝票種別)
        Me.ClientSize = New System.Drawing.Size(1012, 623)
        Me.KeyPreview = True
        Me.ControlBox = False
        Me.Text = "伝票明細"
        Me.Name = "mFrmDENP_DISP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl伝票種別 As System.Windows.Forms.Label
    Friend WithEvents lbl店舗 As System.Windows.Forms.Label
    Friend WithEvents lbl仕入先 As System.Windows.Forms.Label
    Friend WithEvents lbl日付 As System.Windows.Forms.Label
    Friend WithEvents lbl伝票番号 As System.Windows.Forms.Label
    Friend WithEvents dgv明細 As System.Windows.Forms.DataGridView
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
End Class

End Namespace
