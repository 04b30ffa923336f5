<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmプリント範囲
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
        Me.CntHP = New cntHaedPanel.cntHeadPanel()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.lbl店舗 = New System.Windows.Forms.Label()
        Me.txt店舗From = New NnsTextBox.NnsTextBox()
        Me.lbl店舗NmFrom = New System.Windows.Forms.Label()
        Me.txt店舗To = New NnsTextBox.NnsTextBox()
        Me.lbl店舗NmTo = New System.Windows.Forms.Label()
        Me.lbl年月 = New System.Windows.Forms.Label()
        Me.txt年月From = New NnsTextBox.NnsTextBox()
        Me.lbl年月Note = New System.Windows.Forms.Label()
        Me.lbl日付 = New System.Windows.Forms.Label()
        Me.txt日付From = New NnsTextBox.NnsTextBox()
        Me.txt日付To = New NnsTextBox.NnsTextBox()
        Me.lbl日付Note = New System.Windows.Forms.Label()
        Me.lbl仕入先 = New System.Windows.Forms.Label()
        Me.txt仕入先From = New NnsTextBox.NnsTextBox()
        Me.lbl仕入先NmFrom = New System.Windows.Forms.Label()
        Me.lblレポート = New System.Windows.Forms.Label()
        Me.txtレポートFrom = New NnsTextBox.NnsTextBox()
        Me.lblレポートNote = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1008, 88)
        Me.CntHP.TabStop = False
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 620)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1016, 100)
        Me.CntFP.TabStop = False
        '
        'lbl店舗
        '
        Me.lbl店舗.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl店舗.Size = New System.Drawing.Size(130, 20)
        Me.lbl店舗.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl店舗.Name = "lbl店舗"
        Me.lbl店舗.Visible = False
        '
        'txt店舗From
        '
        Me.txt店舗From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt店舗From.NnsNextFocus = True
        Me.txt店舗From.NnsSelAll = True
        Me.txt店舗From.Size = New System.Drawing.Size(100, 22)
        Me.txt店舗From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt店舗From.Name = "txt店舗From"
        Me.txt店舗From.Visible = False
        '
        'lbl店舗NmFrom
        '
        Me.lbl店舗NmFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl店舗NmFrom.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl店舗NmFrom.Size = New System.Drawing.Size(150, 20)
        Me.lbl店舗NmFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl店舗NmFrom.Name = "lbl店舗NmFrom"
        Me.lbl店舗NmFrom.Visible = False
        '
        'txt店舗To
        '
        Me.txt店舗To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt店舗To.NnsNextFocus = True
        Me.txt店舗To.NnsSelAll = True
        Me.txt店舗To.Size = New System.Drawing.Size(100, 22)
        Me.txt店舗To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt店舗To.Name = "txt店舗To"
        Me.txt店舗To.Visible = False
        '
        'lbl店舗NmTo
        '
        Me.lbl店舗NmTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl店舗NmTo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl店舗NmTo.Size = New System.Drawing.Size(150, 20)
        Me.lbl店舗NmTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl店舗NmTo.Name = "lbl店舗NmTo"
        Me.lbl店舗NmTo.Visible = False
        '
        'lbl年月
        '
        Me.lbl年月.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl年月.Size = New System.Drawing.Size(130, 20)
        Me.lbl年月.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl年月.Name = "lbl年月"
        Me.lbl年月.Visible = False
        '
        'txt年月From
        '
        Me.txt年月From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt年月From.NnsNextFocus = True
        Me.txt年月From.NnsSelAll = True
        Me.txt年月From.Size = New System.Drawing.Size(100, 22)
        Me.txt年月From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt年月From.Name = "txt年月From"
        Me.txt年月From.Visible = False
        '
        'lbl年月Note
        '
        Me.lbl年月Note.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl年月Note.Size = New System.Drawing.Size(200, 20)
        Me.lbl年月Note.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl年月Note.Name = "lbl年月Note"
        Me.lbl年月Note.Visible = False
        '
        'lbl日付
        '
        Me.lbl日付.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl日付.Size = New System.Drawing.Size(130, 20)
        Me.lbl日付.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl日付.Name = "lbl日付"
        Me.lbl日付.Visible = False
        '
        'txt日付From
        '
        Me.txt日付From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt日付From.NnsNextFocus = True
        Me.txt日付From.NnsSelAll = True
        Me.txt日付From.Size = New System.Drawing.Size(100, 22)
        Me.txt日付From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt日付From.Name = "txt日付From"
        Me.txt日付From.Visible = False
        '
        'txt日付To
        '
        Me.txt日付To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt日付To.NnsNextFocus = True
        Me.txt日付To.NnsSelAll = True
        Me.txt日付To.Size = New System.Drawing.Size(100, 22)
        Me.txt日付To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt日付To.Name = "txt日付To"
        Me.txt日付To.Visible = False
        '
        'lbl日付Note
        '
        Me.lbl日付Note.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl日付Note.Size = New System.Drawing.Size(200, 20)
        Me.lbl日付Note.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl日付Note.Name = "lbl日付Note"
        Me.lbl日付Note.Visible = False
        '
        'lbl仕入先
        '
        Me.lbl仕入先.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl仕入先.Size = New System.Drawing.Size(130, 20)
        Me.lbl仕入先.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl仕入先.Name = "lbl仕入先"
        Me.lbl仕入先.Visible = False
        '
        'txt仕入先From
        '
        Me.txt仕入先From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt仕入先From.NnsNextFocus = True
        Me.txt仕入先From.NnsSelAll = True
        Me.txt仕入先From.Size = New System.Drawing.Size(100, 22)
        Me.txt仕入先From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt仕入先From.Name = "txt仕入先From"
        Me.txt仕入先From.Visible = False
        '
        'lbl仕入先NmFrom
        '
        Me.lbl仕入先NmFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl仕入先NmFrom.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl仕入先NmFrom.Size = New System.Drawing.Size(150, 20)
        Me.lbl仕入先NmFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl仕入先NmFrom.Name = "lbl仕入先NmFrom"
        Me.lbl仕入先NmFrom.Visible = False
        '
        'lblレポート
        '
        Me.lblレポート.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblレポート.Size = New System.Drawing.Size(130, 20)
        Me.lblレポート.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblレポート.Name = "lblレポート"
        Me.lblレポート.Visible = False
        '
        'txtレポートFrom
        '
        Me.txtレポートFrom.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtレポートFrom.NnsNextFocus = True
        Me.txtレポートFrom.NnsSelAll = True
        Me.txtレポートFrom.Size = New System.Drawing.Size(100, 22)
        Me.txtレポートFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtレポートFrom.Name = "txtレポートFrom"
        Me.txtレポートFrom.Visible = False
        '
        'lblレポートNote
        '
        Me.lblレポートNote.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblレポートNote.Size = New System.Drawing.Size(200, 20)
        Me.lblレポートNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblレポートNote.Name = "lblレポートNote"
        Me.lblレポートNote.Visible = False
        '
        'Frmプリント範囲
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1012, 723)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblレポートNote)
        Me.Controls.Add(Me.txtレポートFrom)
        Me.Controls.Add(Me.lblレポート)
        Me.Controls.Add(Me.lbl仕入先NmFrom)
        Me.Controls.Add(Me.txt仕入先From)
        Me.Controls.Add(Me.lbl仕入先)
        Me.Controls.Add(Me.lbl日付Note)
        Me.Controls.Add(Me.txt日付To)
        Me.Controls.Add(Me.txt日付From)
        Me.Controls.Add(Me.lbl日付)
        Me.Controls.Add(Me.lbl年月Note)
        Me.Controls.Add(Me.txt年月From)
        Me.Controls.Add(Me.lbl年月)
        Me.Controls.Add(Me.lbl店舗NmTo)
        Me.Controls.Add(Me.txt店舗To)
        Me.Controls.Add(Me.lbl店舗NmFrom)
        Me.Controls.Add(Me.txt店舗From)
        Me.Controls.Add(Me.lbl店舗)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.CntHP)
        Me.KeyPreview = True
        Me.Name = "Frmプリント範囲"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frmプリント範囲"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Friend WithEvents lbl店舗 As System.Windows.Forms.Label
    Friend WithEvents txt店舗From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl店舗NmFrom As System.Windows.Forms.Label
    Friend WithEvents txt店舗To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl店舗NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl年月 As System.Windows.Forms.Label
    Friend WithEvents txt年月From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl年月Note As System.Windows.Forms.Label
    Friend WithEvents lbl日付 As System.Windows.Forms.Label
    Friend WithEvents txt日付From As NnsTextBox.NnsTextBox
    Friend WithEvents txt日付To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl日付Note As System.Windows.Forms.Label
    Friend WithEvents lbl仕入先 As System.Windows.Forms.Label
    Friend WithEvents txt仕入先From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl仕入先NmFrom As System.Windows.Forms.Label
    Friend WithEvents lblレポート As System.Windows.Forms.Label
    Friend WithEvents txtレポートFrom As NnsTextBox.NnsTextBox
    Friend WithEvents lblレポートNote As System.Windows.Forms.Label
End Class
