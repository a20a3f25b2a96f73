<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCTPP
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCTPP))
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.FileOpenBox = New MyControl.FileOpenBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnLoadRSettei = New System.Windows.Forms.Button
        Me.btnSaveRSettei = New System.Windows.Forms.Button
        Me.btnAddResidence = New System.Windows.Forms.Button
        Me.txtResidenceRestriction = New System.Windows.Forms.TextBox
        Me.btnResidenceDelete = New System.Windows.Forms.Button
        Me.lstResidenceRestriction = New System.Windows.Forms.ListBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnLoadWSettei = New System.Windows.Forms.Button
        Me.btnSaveWSettei = New System.Windows.Forms.Button
        Me.btnAddWorkPlace = New System.Windows.Forms.Button
        Me.txtWorkPlaceRestriction = New System.Windows.Forms.TextBox
        Me.btnWorkPlaceDelete = New System.Windows.Forms.Button
        Me.lstWorkPlaceRestriction = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.FileSaveBox = New MyControl.FileSaveBox
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.btnEND = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.edbCensusCode = New System.Windows.Forms.RadioButton
        Me.rdbFIPSCode = New System.Windows.Forms.RadioButton
        Me.btnCodeList = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.ProgressLabel = New MyControl.ProgressLabel
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FileOpenBox)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(236, 67)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "元のファイル"
        '
        'FileOpenBox
        '
        Me.FileOpenBox.DefaultExt = ""
        Me.FileOpenBox.FileName = ""
        Me.FileOpenBox.Filter = ""
        Me.FileOpenBox.FilterIndex = "1"
        Me.FileOpenBox.Location = New System.Drawing.Point(15, 29)
        Me.FileOpenBox.Multiselect = False
        Me.FileOpenBox.Name = "FileOpenBox"
        Me.FileOpenBox.Size = New System.Drawing.Size(207, 25)
        Me.FileOpenBox.TabIndex = 8
        Me.FileOpenBox.Title = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnLoadRSettei)
        Me.GroupBox2.Controls.Add(Me.btnSaveRSettei)
        Me.GroupBox2.Controls.Add(Me.btnAddResidence)
        Me.GroupBox2.Controls.Add(Me.txtResidenceRestriction)
        Me.GroupBox2.Controls.Add(Me.btnResidenceDelete)
        Me.GroupBox2.Controls.Add(Me.lstResidenceRestriction)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 91)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(235, 257)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "居住地限定"
        '
        'btnLoadRSettei
        '
        Me.btnLoadRSettei.Location = New System.Drawing.Point(19, 189)
        Me.btnLoadRSettei.Name = "btnLoadRSettei"
        Me.btnLoadRSettei.Size = New System.Drawing.Size(62, 19)
        Me.btnLoadRSettei.TabIndex = 24
        Me.btnLoadRSettei.Text = "設定読込"
        Me.btnLoadRSettei.UseVisualStyleBackColor = True
        '
        'btnSaveRSettei
        '
        Me.btnSaveRSettei.Location = New System.Drawing.Point(87, 189)
        Me.btnSaveRSettei.Name = "btnSaveRSettei"
        Me.btnSaveRSettei.Size = New System.Drawing.Size(62, 19)
        Me.btnSaveRSettei.TabIndex = 4
        Me.btnSaveRSettei.Text = "設定保存"
        Me.btnSaveRSettei.UseVisualStyleBackColor = True
        '
        'btnAddResidence
        '
        Me.btnAddResidence.Location = New System.Drawing.Point(161, 224)
        Me.btnAddResidence.Name = "btnAddResidence"
        Me.btnAddResidence.Size = New System.Drawing.Size(59, 20)
        Me.btnAddResidence.TabIndex = 3
        Me.btnAddResidence.Text = "追加"
        Me.btnAddResidence.UseVisualStyleBackColor = True
        '
        'txtResidenceRestriction
        '
        Me.txtResidenceRestriction.Location = New System.Drawing.Point(18, 224)
        Me.txtResidenceRestriction.Name = "txtResidenceRestriction"
        Me.txtResidenceRestriction.Size = New System.Drawing.Size(137, 19)
        Me.txtResidenceRestriction.TabIndex = 2
        '
        'btnResidenceDelete
        '
        Me.btnResidenceDelete.Location = New System.Drawing.Point(161, 188)
        Me.btnResidenceDelete.Name = "btnResidenceDelete"
        Me.btnResidenceDelete.Size = New System.Drawing.Size(59, 20)
        Me.btnResidenceDelete.TabIndex = 1
        Me.btnResidenceDelete.Text = "削除"
        Me.btnResidenceDelete.UseVisualStyleBackColor = True
        '
        'lstResidenceRestriction
        '
        Me.lstResidenceRestriction.FormattingEnabled = True
        Me.lstResidenceRestriction.ItemHeight = 12
        Me.lstResidenceRestriction.Location = New System.Drawing.Point(18, 22)
        Me.lstResidenceRestriction.Name = "lstResidenceRestriction"
        Me.lstResidenceRestriction.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstResidenceRestriction.Size = New System.Drawing.Size(203, 160)
        Me.lstResidenceRestriction.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnLoadWSettei)
        Me.GroupBox3.Controls.Add(Me.btnSaveWSettei)
        Me.GroupBox3.Controls.Add(Me.btnAddWorkPlace)
        Me.GroupBox3.Controls.Add(Me.txtWorkPlaceRestriction)
        Me.GroupBox3.Controls.Add(Me.btnWorkPlaceDelete)
        Me.GroupBox3.Controls.Add(Me.lstWorkPlaceRestriction)
        Me.GroupBox3.Location = New System.Drawing.Point(262, 91)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(235, 257)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "就業地限定"
        '
        'btnLoadWSettei
        '
        Me.btnLoadWSettei.Location = New System.Drawing.Point(18, 189)
        Me.btnLoadWSettei.Name = "btnLoadWSettei"
        Me.btnLoadWSettei.Size = New System.Drawing.Size(62, 19)
        Me.btnLoadWSettei.TabIndex = 25
        Me.btnLoadWSettei.Text = "設定読込"
        Me.btnLoadWSettei.UseVisualStyleBackColor = True
        '
        'btnSaveWSettei
        '
        Me.btnSaveWSettei.Location = New System.Drawing.Point(86, 189)
        Me.btnSaveWSettei.Name = "btnSaveWSettei"
        Me.btnSaveWSettei.Size = New System.Drawing.Size(62, 19)
        Me.btnSaveWSettei.TabIndex = 5
        Me.btnSaveWSettei.Text = "設定保存"
        Me.btnSaveWSettei.UseVisualStyleBackColor = True
        '
        'btnAddWorkPlace
        '
        Me.btnAddWorkPlace.Location = New System.Drawing.Point(161, 224)
        Me.btnAddWorkPlace.Name = "btnAddWorkPlace"
        Me.btnAddWorkPlace.Size = New System.Drawing.Size(59, 20)
        Me.btnAddWorkPlace.TabIndex = 3
        Me.btnAddWorkPlace.Text = "追加"
        Me.btnAddWorkPlace.UseVisualStyleBackColor = True
        '
        'txtWorkPlaceRestriction
        '
        Me.txtWorkPlaceRestriction.Location = New System.Drawing.Point(18, 224)
        Me.txtWorkPlaceRestriction.Name = "txtWorkPlaceRestriction"
        Me.txtWorkPlaceRestriction.Size = New System.Drawing.Size(137, 19)
        Me.txtWorkPlaceRestriction.TabIndex = 2
        '
        'btnWorkPlaceDelete
        '
        Me.btnWorkPlaceDelete.Location = New System.Drawing.Point(161, 188)
        Me.btnWorkPlaceDelete.Name = "btnWorkPlaceDelete"
        Me.btnWorkPlaceDelete.Size = New System.Drawing.Size(59, 20)
        Me.btnWorkPlaceDelete.TabIndex = 1
        Me.btnWorkPlaceDelete.Text = "削除"
        Me.btnWorkPlaceDelete.UseVisualStyleBackColor = True
        '
        'lstWorkPlaceRestriction
        '
        Me.lstWorkPlaceRestriction.FormattingEnabled = True
        Me.lstWorkPlaceRestriction.ItemHeight = 12
        Me.lstWorkPlaceRestriction.Location = New System.Drawing.Point(18, 22)
        Me.lstWorkPlaceRestriction.Name = "lstWorkPlaceRestriction"
        Me.lstWorkPlaceRestriction.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstWorkPlaceRestriction.Size = New System.Drawing.Size(203, 160)
        Me.lstWorkPlaceRestriction.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(265, 372)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(62, 26)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "抽出"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.FileSaveBox)
        Me.GroupBox4.Location = New System.Drawing.Point(260, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(236, 67)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "出力ファイル"
        '
        'FileSaveBox
        '
        Me.FileSaveBox.DefaultExt = ""
        Me.FileSaveBox.FileName = ""
        Me.FileSaveBox.Filter = ""
        Me.FileSaveBox.FilterIndex = "1"
        Me.FileSaveBox.Location = New System.Drawing.Point(7, 29)
        Me.FileSaveBox.Name = "FileSaveBox"
        Me.FileSaveBox.Size = New System.Drawing.Size(214, 25)
        Me.FileSaveBox.TabIndex = 8
        Me.FileSaveBox.Title = ""
        '
        'btnEND
        '
        Me.btnEND.Location = New System.Drawing.Point(343, 372)
        Me.btnEND.Name = "btnEND"
        Me.btnEND.Size = New System.Drawing.Size(61, 25)
        Me.btnEND.TabIndex = 7
        Me.btnEND.Text = "終了"
        Me.btnEND.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.edbCensusCode)
        Me.GroupBox5.Controls.Add(Me.rdbFIPSCode)
        Me.GroupBox5.Location = New System.Drawing.Point(13, 363)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(234, 67)
        Me.GroupBox5.TabIndex = 20
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "SummaryLevelがPlaceまたはCounty Subdivisionの際に使用するコード"
        '
        'edbCensusCode
        '
        Me.edbCensusCode.AutoSize = True
        Me.edbCensusCode.Location = New System.Drawing.Point(113, 37)
        Me.edbCensusCode.Name = "edbCensusCode"
        Me.edbCensusCode.Size = New System.Drawing.Size(91, 16)
        Me.edbCensusCode.TabIndex = 1
        Me.edbCensusCode.Text = "Census Code"
        Me.edbCensusCode.UseVisualStyleBackColor = True
        '
        'rdbFIPSCode
        '
        Me.rdbFIPSCode.AutoSize = True
        Me.rdbFIPSCode.Checked = True
        Me.rdbFIPSCode.Location = New System.Drawing.Point(18, 37)
        Me.rdbFIPSCode.Name = "rdbFIPSCode"
        Me.rdbFIPSCode.Size = New System.Drawing.Size(77, 16)
        Me.rdbFIPSCode.TabIndex = 0
        Me.rdbFIPSCode.TabStop = True
        Me.rdbFIPSCode.Text = "FIPS Code"
        Me.rdbFIPSCode.UseVisualStyleBackColor = True
        '
        'btnCodeList
        '
        Me.btnCodeList.Location = New System.Drawing.Point(423, 372)
        Me.btnCodeList.Name = "btnCodeList"
        Me.btnCodeList.Size = New System.Drawing.Size(70, 24)
        Me.btnCodeList.TabIndex = 21
        Me.btnCodeList.Text = "コードリスト"
        Me.btnCodeList.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(407, 418)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(89, 12)
        Me.LinkLabel1.TabIndex = 22
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "CTPP2000 Part3"
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Caption = "Label1"
        Me.ProgressLabel.Location = New System.Drawing.Point(256, 406)
        Me.ProgressLabel.Maximun = 100
        Me.ProgressLabel.Name = "ProgressLabel"
        Me.ProgressLabel.Size = New System.Drawing.Size(147, 36)
        Me.ProgressLabel.TabIndex = 23
        Me.ProgressLabel.Value = 0
        Me.ProgressLabel.Visible = False
        '
        'frmCTPP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 443)
        Me.Controls.Add(Me.ProgressLabel)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.btnCodeList)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnEND)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCTPP"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "合衆国センサス2000 通勤流動データ抽出"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtResidenceRestriction As System.Windows.Forms.TextBox
    Friend WithEvents btnResidenceDelete As System.Windows.Forms.Button
    Friend WithEvents lstResidenceRestriction As System.Windows.Forms.ListBox
    Friend WithEvents btnAddResidence As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddWorkPlace As System.Windows.Forms.Button
    Friend WithEvents txtWorkPlaceRestriction As System.Windows.Forms.TextBox
    Friend WithEvents btnWorkPlaceDelete As System.Windows.Forms.Button
    Friend WithEvents lstWorkPlaceRestriction As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnEND As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents edbCensusCode As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFIPSCode As System.Windows.Forms.RadioButton
    Friend WithEvents btnCodeList As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ProgressLabel As MyControl.ProgressLabel
    Friend WithEvents FileOpenBox As MyControl.FileOpenBox
    Friend WithEvents FileSaveBox As MyControl.FileSaveBox
    Friend WithEvents btnSaveRSettei As System.Windows.Forms.Button
    Friend WithEvents btnSaveWSettei As System.Windows.Forms.Button
    Friend WithEvents btnLoadRSettei As System.Windows.Forms.Button
    Friend WithEvents btnLoadWSettei As System.Windows.Forms.Button

End Class
