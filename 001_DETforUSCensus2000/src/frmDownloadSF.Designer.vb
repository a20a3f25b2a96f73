<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadSF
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
        Me.lblSummaryFile = New System.Windows.Forms.Label()
        Me.lblFileNumber = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboStates = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSubGroup = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FolderBoxSave = New MyControl.FolderBox()
        Me.ProgressLabel = New MyControl.ProgressLabel()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSummaryFile
        '
        Me.lblSummaryFile.AutoSize = True
        Me.lblSummaryFile.Location = New System.Drawing.Point(20, 15)
        Me.lblSummaryFile.Name = "lblSummaryFile"
        Me.lblSummaryFile.TabIndex = 0
        '
        'lblFileNumber
        '
        Me.lblFileNumber.AutoSize = True
        Me.lblFileNumber.Location = New System.Drawing.Point(180, 15)
        Me.lblFileNumber.Name = "lblFileNumber"
        Me.lblFileNumber.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "取得地域"
        '
        'cboStates
        '
        Me.cboStates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStates.FormattingEnabled = True
        Me.cboStates.Location = New System.Drawing.Point(20, 60)
        Me.cboStates.MaxDropDownItems = 20
        Me.cboStates.Name = "cboStates"
        Me.cboStates.Size = New System.Drawing.Size(320, 20)
        Me.cboStates.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "取得サブグループ"
        '
        'cboSubGroup
        '
        Me.cboSubGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubGroup.FormattingEnabled = True
        Me.cboSubGroup.Location = New System.Drawing.Point(20, 105)
        Me.cboSubGroup.Name = "cboSubGroup"
        Me.cboSubGroup.Size = New System.Drawing.Size(320, 20)
        Me.cboSubGroup.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "保存フォルダ"
        '
        'FolderBoxSave
        '
        Me.FolderBoxSave.Location = New System.Drawing.Point(20, 150)
        Me.FolderBoxSave.Name = "FolderBoxSave"
        Me.FolderBoxSave.ShowNewFolderButton = True
        Me.FolderBoxSave.Size = New System.Drawing.Size(320, 23)
        Me.FolderBoxSave.TabIndex = 7
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Location = New System.Drawing.Point(20, 188)
        Me.ProgressLabel.Name = "ProgressLabel"
        Me.ProgressLabel.Size = New System.Drawing.Size(150, 27)
        Me.ProgressLabel.TabIndex = 8
        Me.ProgressLabel.Visible = False
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(190, 190)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(80, 25)
        Me.btnDownload.TabIndex = 9
        Me.btnDownload.Text = "ダウンロード"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(280, 190)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 25)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmDownloadSF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 230)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.ProgressLabel)
        Me.Controls.Add(Me.FolderBoxSave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboSubGroup)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboStates)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblFileNumber)
        Me.Controls.Add(Me.lblSummaryFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownloadSF"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Summary File データのダウンロード"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSummaryFile As System.Windows.Forms.Label
    Friend WithEvents lblFileNumber As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboStates As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSubGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FolderBoxSave As MyControl.FolderBox
    Friend WithEvents ProgressLabel As MyControl.ProgressLabel
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
