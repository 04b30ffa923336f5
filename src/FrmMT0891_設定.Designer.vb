<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMT0891_設定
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
        Me.lblプリンター = New System.Windows.Forms.Label()
        Me.cmbプリンター = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnキャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblプリンター
        '
        Me.lblプリンター.Location = New System.Drawing.Point(12, 16)
        Me.lblプリンター.Size = New System.Drawing.Size(80, 20)
        Me.lblプリンター.Text = "プリンター :"
        Me.lblプリンター.Name = "lblプリンター"
        '
        'cmbプリンター
        '
        Me.cmbプリンター.Location = New System.Drawing.Point(96, 14)
        Me.cmbプリンター.Size = New System.Drawing.Size(300, 20)
        Me.cmbプリンター.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbプリンター.Name = "cmbプリンター"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(220, 50)
        Me.btnOK.Size = New System.Drawing.Size(84, 28)
        Me.btnOK.Text = "OK"
        Me.btnOK.Name = "btnOK"
        '
        'btnキャンセル
        '
        Me.btnキャンセル.Location = New System.Drawing.Point(312, 50)
        Me.btnキャンセル.Size = New System.Drawing.Size(84, 28)
        Me.btnキャンセル.Text = "キャンセル"
        Me.btnキャンセル.Name = "btnキャンセル"
        '
        'FrmMT0891_設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnキャンセル)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cmbプリンター)
        Me.Controls.Add(Me.lblプリンター)
        Me.ClientSize = New System.Drawing.Size(410, 90)
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnキャンセル
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "設定"
        Me.Name = "FrmMT0891_設定"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblプリンター As System.Windows.Forms.Label
    Friend WithEvents cmbプリンター As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnキャンセル As System.Windows.Forms.Button
End Class
