<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUSCensus
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUSCensus))
        Me.cboSummaryLevel = New System.Windows.Forms.ComboBox()
        Me.gbTable = New System.Windows.Forms.GroupBox()
        Me.txtTable = New System.Windows.Forms.TextBox()
        Me.btnSelectClear = New System.Windows.Forms.Button()
        Me.btnAllSelect = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTableDetail = New System.Windows.Forms.TextBox()
        Me.chklTable = New System.Windows.Forms.CheckedListBox()
        Me.gbOutput = New System.Windows.Forms.GroupBox()
        Me.FolderBoxOutput = New MyControl.FolderBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbXLS = New System.Windows.Forms.RadioButton()
        Me.rdbCSV = New System.Windows.Forms.RadioButton()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.gbArea = New System.Windows.Forms.GroupBox()
        Me.cboSubGroup = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAreaInfo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboStates = New System.Windows.Forms.ComboBox()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.ProgressLabel = New MyControl.ProgressLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnEND = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.gbDataFolder = New System.Windows.Forms.GroupBox()
        Me.FolderBoxInput = New MyControl.FolderBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFoldeFile = New System.Windows.Forms.TextBox()
        Me.gbDataSet = New System.Windows.Forms.GroupBox()
        Me.rdbSF4 = New System.Windows.Forms.RadioButton()
        Me.rdbSF3 = New System.Windows.Forms.RadioButton()
        Me.rdbSF2 = New System.Windows.Forms.RadioButton()
        Me.rdbSF1 = New System.Windows.Forms.RadioButton()
        Me.gbTable.SuspendLayout()
        Me.gbOutput.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbArea.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.gbDataFolder.SuspendLayout()
        Me.gbDataSet.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboSummaryLevel
        '
        Me.cboSummaryLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSummaryLevel.FormattingEnabled = True
        Me.cboSummaryLevel.Location = New System.Drawing.Point(71, 210)
        Me.cboSummaryLevel.Name = "cboSummaryLevel"
        Me.cboSummaryLevel.Size = New System.Drawing.Size(215, 20)
        Me.cboSummaryLevel.TabIndex = 0
        '
        'gbTable
        '
        Me.gbTable.Controls.Add(Me.txtTable)
        Me.gbTable.Controls.Add(Me.btnSelectClear)
        Me.gbTable.Controls.Add(Me.btnAllSelect)
        Me.gbTable.Controls.Add(Me.Label1)
        Me.gbTable.Controls.Add(Me.txtTableDetail)
        Me.gbTable.Controls.Add(Me.chklTable)
        Me.gbTable.Location = New System.Drawing.Point(10, 12)
        Me.gbTable.Name = "gbTable"
        Me.gbTable.Size = New System.Drawing.Size(502, 424)
        Me.gbTable.TabIndex = 6
        Me.gbTable.TabStop = False
        Me.gbTable.Text = "取得する表"
        '
        'txtTable
        '
        Me.txtTable.Location = New System.Drawing.Point(19, 26)
        Me.txtTable.Multiline = True
        Me.txtTable.Name = "txtTable"
        Me.txtTable.ReadOnly = True
        Me.txtTable.Size = New System.Drawing.Size(473, 72)
        Me.txtTable.TabIndex = 11
        '
        'btnSelectClear
        '
        Me.btnSelectClear.Location = New System.Drawing.Point(402, 275)
        Me.btnSelectClear.Name = "btnSelectClear"
        Me.btnSelectClear.Size = New System.Drawing.Size(79, 24)
        Me.btnSelectClear.TabIndex = 10
        Me.btnSelectClear.Text = "選択クリア"
        Me.btnSelectClear.UseVisualStyleBackColor = True
        '
        'btnAllSelect
        '
        Me.btnAllSelect.Location = New System.Drawing.Point(307, 275)
        Me.btnAllSelect.Name = "btnAllSelect"
        Me.btnAllSelect.Size = New System.Drawing.Size(79, 24)
        Me.btnAllSelect.TabIndex = 9
        Me.btnAllSelect.Text = "すべて選択"
        Me.btnAllSelect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 290)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "表の詳細"
        '
        'txtTableDetail
        '
        Me.txtTableDetail.Location = New System.Drawing.Point(19, 305)
        Me.txtTableDetail.Multiline = True
        Me.txtTableDetail.Name = "txtTableDetail"
        Me.txtTableDetail.ReadOnly = True
        Me.txtTableDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTableDetail.Size = New System.Drawing.Size(473, 113)
        Me.txtTableDetail.TabIndex = 7
        '
        'chklTable
        '
        Me.chklTable.FormattingEnabled = True
        Me.chklTable.Location = New System.Drawing.Point(19, 111)
        Me.chklTable.Name = "chklTable"
        Me.chklTable.Size = New System.Drawing.Size(473, 158)
        Me.chklTable.TabIndex = 0
        '
        'gbOutput
        '
        Me.gbOutput.Controls.Add(Me.FolderBoxOutput)
        Me.gbOutput.Controls.Add(Me.GroupBox1)
        Me.gbOutput.Controls.Add(Me.txtOutput)
        Me.gbOutput.Location = New System.Drawing.Point(619, 2)
        Me.gbOutput.Name = "gbOutput"
        Me.gbOutput.Size = New System.Drawing.Size(490, 459)
        Me.gbOutput.TabIndex = 14
        Me.gbOutput.TabStop = False
        Me.gbOutput.Text = "出力フォルダ"
        '
        'FolderBoxOutput
        '
        Me.FolderBoxOutput.FolderPath = ""
        Me.FolderBoxOutput.Location = New System.Drawing.Point(23, 303)
        Me.FolderBoxOutput.Name = "FolderBoxOutput"
        Me.FolderBoxOutput.ShowNewFolderButton = True
        Me.FolderBoxOutput.Size = New System.Drawing.Size(440, 25)
        Me.FolderBoxOutput.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbXLS)
        Me.GroupBox1.Controls.Add(Me.rdbCSV)
        Me.GroupBox1.Location = New System.Drawing.Point(23, 344)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 63)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出力形式"
        '
        'rdbXLS
        '
        Me.rdbXLS.AutoSize = True
        Me.rdbXLS.Checked = True
        Me.rdbXLS.Location = New System.Drawing.Point(33, 25)
        Me.rdbXLS.Name = "rdbXLS"
        Me.rdbXLS.Size = New System.Drawing.Size(67, 16)
        Me.rdbXLS.TabIndex = 1
        Me.rdbXLS.TabStop = True
        Me.rdbXLS.Text = "XLS形式"
        Me.rdbXLS.UseVisualStyleBackColor = True
        '
        'rdbCSV
        '
        Me.rdbCSV.AutoSize = True
        Me.rdbCSV.Location = New System.Drawing.Point(145, 25)
        Me.rdbCSV.Name = "rdbCSV"
        Me.rdbCSV.Size = New System.Drawing.Size(70, 16)
        Me.rdbCSV.TabIndex = 0
        Me.rdbCSV.Text = "CSV形式"
        Me.rdbCSV.UseVisualStyleBackColor = True
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(22, 25)
        Me.txtOutput.Multiline = True
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ReadOnly = True
        Me.txtOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutput.Size = New System.Drawing.Size(440, 257)
        Me.txtOutput.TabIndex = 5
        '
        'gbArea
        '
        Me.gbArea.Controls.Add(Me.cboSubGroup)
        Me.gbArea.Controls.Add(Me.Label5)
        Me.gbArea.Controls.Add(Me.txtAreaInfo)
        Me.gbArea.Controls.Add(Me.Label4)
        Me.gbArea.Controls.Add(Me.cboSummaryLevel)
        Me.gbArea.Controls.Add(Me.Label3)
        Me.gbArea.Controls.Add(Me.cboStates)
        Me.gbArea.Location = New System.Drawing.Point(548, 38)
        Me.gbArea.Name = "gbArea"
        Me.gbArea.Size = New System.Drawing.Size(502, 450)
        Me.gbArea.TabIndex = 7
        Me.gbArea.TabStop = False
        Me.gbArea.Text = "取得地域"
        '
        'cboSubGroup
        '
        Me.cboSubGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubGroup.FormattingEnabled = True
        Me.cboSubGroup.Location = New System.Drawing.Point(75, 282)
        Me.cboSubGroup.Name = "cboSubGroup"
        Me.cboSubGroup.Size = New System.Drawing.Size(209, 20)
        Me.cboSubGroup.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(52, 267)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "取得サブグループ"
        '
        'txtAreaInfo
        '
        Me.txtAreaInfo.Location = New System.Drawing.Point(67, 34)
        Me.txtAreaInfo.Multiline = True
        Me.txtAreaInfo.Name = "txtAreaInfo"
        Me.txtAreaInfo.ReadOnly = True
        Me.txtAreaInfo.Size = New System.Drawing.Size(404, 72)
        Me.txtAreaInfo.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(52, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "取得Summary Level"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(52, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "取得地域"
        '
        'cboStates
        '
        Me.cboStates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStates.FormattingEnabled = True
        Me.cboStates.Location = New System.Drawing.Point(71, 133)
        Me.cboStates.Name = "cboStates"
        Me.cboStates.Size = New System.Drawing.Size(214, 20)
        Me.cboStates.TabIndex = 4
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.ProgressLabel)
        Me.pnlButton.Controls.Add(Me.LinkLabel1)
        Me.pnlButton.Controls.Add(Me.btnEND)
        Me.pnlButton.Controls.Add(Me.btnNext)
        Me.pnlButton.Controls.Add(Me.btnBack)
        Me.pnlButton.Location = New System.Drawing.Point(12, 609)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(500, 67)
        Me.pnlButton.TabIndex = 8
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Caption = "Label1"
        Me.ProgressLabel.Location = New System.Drawing.Point(3, 12)
        Me.ProgressLabel.Maximun = 100
        Me.ProgressLabel.Name = "ProgressLabel"
        Me.ProgressLabel.Size = New System.Drawing.Size(149, 27)
        Me.ProgressLabel.TabIndex = 21
        Me.ProgressLabel.Value = 0
        Me.ProgressLabel.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(407, 25)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(90, 12)
        Me.LinkLabel1.TabIndex = 20
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "US Census 2000"
        '
        'btnEND
        '
        Me.btnEND.Location = New System.Drawing.Point(323, 12)
        Me.btnEND.Name = "btnEND"
        Me.btnEND.Size = New System.Drawing.Size(61, 25)
        Me.btnEND.TabIndex = 6
        Me.btnEND.Text = "終了"
        Me.btnEND.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(238, 11)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(55, 25)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "次へ >>"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(158, 11)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(57, 27)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "<< 戻る"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'gbDataFolder
        '
        Me.gbDataFolder.Controls.Add(Me.FolderBoxInput)
        Me.gbDataFolder.Controls.Add(Me.Label2)
        Me.gbDataFolder.Controls.Add(Me.txtFoldeFile)
        Me.gbDataFolder.Controls.Add(Me.gbDataSet)
        Me.gbDataFolder.Location = New System.Drawing.Point(92, 2)
        Me.gbDataFolder.Name = "gbDataFolder"
        Me.gbDataFolder.Size = New System.Drawing.Size(502, 507)
        Me.gbDataFolder.TabIndex = 11
        Me.gbDataFolder.TabStop = False
        Me.gbDataFolder.Text = "データフォルダ"
        '
        'FolderBoxInput
        '
        Me.FolderBoxInput.FolderPath = ""
        Me.FolderBoxInput.Location = New System.Drawing.Point(30, 36)
        Me.FolderBoxInput.Name = "FolderBoxInput"
        Me.FolderBoxInput.ShowNewFolderButton = True
        Me.FolderBoxInput.Size = New System.Drawing.Size(420, 23)
        Me.FolderBoxInput.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 12)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "フォルダ内関連ファイル一覧"
        '
        'txtFoldeFile
        '
        Me.txtFoldeFile.Location = New System.Drawing.Point(28, 104)
        Me.txtFoldeFile.Multiline = True
        Me.txtFoldeFile.Name = "txtFoldeFile"
        Me.txtFoldeFile.ReadOnly = True
        Me.txtFoldeFile.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFoldeFile.Size = New System.Drawing.Size(348, 113)
        Me.txtFoldeFile.TabIndex = 13
        '
        'gbDataSet
        '
        Me.gbDataSet.Controls.Add(Me.rdbSF4)
        Me.gbDataSet.Controls.Add(Me.rdbSF3)
        Me.gbDataSet.Controls.Add(Me.rdbSF2)
        Me.gbDataSet.Controls.Add(Me.rdbSF1)
        Me.gbDataSet.Location = New System.Drawing.Point(78, 242)
        Me.gbDataSet.Name = "gbDataSet"
        Me.gbDataSet.Size = New System.Drawing.Size(268, 150)
        Me.gbDataSet.TabIndex = 12
        Me.gbDataSet.TabStop = False
        Me.gbDataSet.Text = "取得データセット"
        '
        'rdbSF4
        '
        Me.rdbSF4.AutoSize = True
        Me.rdbSF4.Location = New System.Drawing.Point(20, 119)
        Me.rdbSF4.Name = "rdbSF4"
        Me.rdbSF4.Size = New System.Drawing.Size(103, 16)
        Me.rdbSF4.TabIndex = 3
        Me.rdbSF4.TabStop = True
        Me.rdbSF4.Text = "Summary File 4"
        Me.rdbSF4.UseVisualStyleBackColor = True
        '
        'rdbSF3
        '
        Me.rdbSF3.AutoSize = True
        Me.rdbSF3.Location = New System.Drawing.Point(20, 85)
        Me.rdbSF3.Name = "rdbSF3"
        Me.rdbSF3.Size = New System.Drawing.Size(103, 16)
        Me.rdbSF3.TabIndex = 2
        Me.rdbSF3.Text = "Summary File 3"
        Me.rdbSF3.UseVisualStyleBackColor = True
        '
        'rdbSF2
        '
        Me.rdbSF2.AutoSize = True
        Me.rdbSF2.Location = New System.Drawing.Point(20, 56)
        Me.rdbSF2.Name = "rdbSF2"
        Me.rdbSF2.Size = New System.Drawing.Size(103, 16)
        Me.rdbSF2.TabIndex = 1
        Me.rdbSF2.TabStop = True
        Me.rdbSF2.Text = "Summary File 2"
        Me.rdbSF2.UseVisualStyleBackColor = True
        '
        'rdbSF1
        '
        Me.rdbSF1.AutoSize = True
        Me.rdbSF1.Checked = True
        Me.rdbSF1.Location = New System.Drawing.Point(20, 24)
        Me.rdbSF1.Name = "rdbSF1"
        Me.rdbSF1.Size = New System.Drawing.Size(103, 16)
        Me.rdbSF1.TabIndex = 0
        Me.rdbSF1.TabStop = True
        Me.rdbSF1.Text = "Summary File 1"
        Me.rdbSF1.UseVisualStyleBackColor = True
        '
        'frmUSCensus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1129, 688)
        Me.Controls.Add(Me.gbOutput)
        Me.Controls.Add(Me.gbArea)
        Me.Controls.Add(Me.gbDataFolder)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.gbTable)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUSCensus"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "合衆国センサス2000 SummaryFile データ抽出"
        Me.gbTable.ResumeLayout(False)
        Me.gbTable.PerformLayout()
        Me.gbOutput.ResumeLayout(False)
        Me.gbOutput.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbArea.ResumeLayout(False)
        Me.gbArea.PerformLayout()
        Me.pnlButton.ResumeLayout(False)
        Me.pnlButton.PerformLayout()
        Me.gbDataFolder.ResumeLayout(False)
        Me.gbDataFolder.PerformLayout()
        Me.gbDataSet.ResumeLayout(False)
        Me.gbDataSet.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboSummaryLevel As System.Windows.Forms.ComboBox
    Friend WithEvents gbTable As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTableDetail As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectClear As System.Windows.Forms.Button
    Friend WithEvents btnAllSelect As System.Windows.Forms.Button
    Friend WithEvents chklTable As System.Windows.Forms.CheckedListBox
    Friend WithEvents gbArea As System.Windows.Forms.GroupBox
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents gbDataFolder As System.Windows.Forms.GroupBox
    Friend WithEvents gbDataSet As System.Windows.Forms.GroupBox
    Friend WithEvents rdbSF4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSF3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSF2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSF1 As System.Windows.Forms.RadioButton
    Friend WithEvents gbOutput As System.Windows.Forms.GroupBox
    Friend WithEvents btnEND As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFoldeFile As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboStates As System.Windows.Forms.ComboBox
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents txtAreaInfo As System.Windows.Forms.TextBox
    Friend WithEvents txtTable As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbXLS As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCSV As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboSubGroup As System.Windows.Forms.ComboBox
    Friend WithEvents FolderBoxInput As MyControl.FolderBox
    Friend WithEvents FolderBoxOutput As MyControl.FolderBox
    Friend WithEvents ProgressLabel As MyControl.ProgressLabel
End Class
