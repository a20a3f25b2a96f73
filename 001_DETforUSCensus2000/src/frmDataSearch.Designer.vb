<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataSearch
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナに必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataSearch))
        Me.lstData = New System.Windows.Forms.ListView()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.rdbSearchShow = New System.Windows.Forms.RadioButton()
        Me.rdbAllShow = New System.Windows.Forms.RadioButton()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtTableDetail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstData
        '
        Me.lstData.FullRowSelect = True
        Me.lstData.Location = New System.Drawing.Point(12, 169)
        Me.lstData.MultiSelect = False
        Me.lstData.Name = "lstData"
        Me.lstData.Size = New System.Drawing.Size(500, 257)
        Me.lstData.TabIndex = 0
        Me.lstData.UseCompatibleStateImageBehavior = False
        Me.lstData.View = System.Windows.Forms.View.Details
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(32, 84)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(192, 19)
        Me.txtSearch.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Controls.Add(Me.rdbSearchShow)
        Me.GroupBox1.Controls.Add(Me.rdbAllShow)
        Me.GroupBox1.Controls.Add(Me.txtSearch)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 121)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "表示"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(241, 84)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(67, 19)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'rdbSearchShow
        '
        Me.rdbSearchShow.AutoSize = True
        Me.rdbSearchShow.Location = New System.Drawing.Point(18, 62)
        Me.rdbSearchShow.Name = "rdbSearchShow"
        Me.rdbSearchShow.Size = New System.Drawing.Size(47, 16)
        Me.rdbSearchShow.TabIndex = 3
        Me.rdbSearchShow.TabStop = True
        Me.rdbSearchShow.Text = "検索"
        Me.rdbSearchShow.UseVisualStyleBackColor = True
        '
        'rdbAllShow
        '
        Me.rdbAllShow.AutoSize = True
        Me.rdbAllShow.Location = New System.Drawing.Point(18, 27)
        Me.rdbAllShow.Name = "rdbAllShow"
        Me.rdbAllShow.Size = New System.Drawing.Size(76, 16)
        Me.rdbAllShow.TabIndex = 2
        Me.rdbAllShow.TabStop = True
        Me.rdbAllShow.Text = "すべて表示"
        Me.rdbAllShow.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(382, 113)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 29)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "終了"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtTableDetail
        '
        Me.txtTableDetail.Location = New System.Drawing.Point(12, 468)
        Me.txtTableDetail.Multiline = True
        Me.txtTableDetail.Name = "txtTableDetail"
        Me.txtTableDetail.ReadOnly = True
        Me.txtTableDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTableDetail.Size = New System.Drawing.Size(500, 205)
        Me.txtTableDetail.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 453)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "表の詳細"
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(419, 679)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(78, 25)
        Me.btnDownload.TabIndex = 11
        Me.btnDownload.Text = "ダウンロード"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'frmDataSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 710)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTableDetail)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lstData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataSearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "データ検索"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstData As System.Windows.Forms.ListView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbAllShow As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSearchShow As System.Windows.Forms.RadioButton
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtTableDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDownload As System.Windows.Forms.Button
End Class
