''' <summary>
''' Pairs a text box holding a folder path with a button that opens a FolderBrowserDialog. The text
''' box is the only store of the path: the property reads and writes it. Every change, whether
''' typed, set in code or chosen in the dialog, passes through TextChanged, which seeds the dialog's
''' start folder and raises FolderChanged.
''' </summary>
Public Class FolderBox

    'フォルダ名を設定する《プロパティ》
    Public Property FolderPath() As String
        Get
            Return txtFolderPath.Text
        End Get
        Set(ByVal value As String)
            ' TextChanged then passes the path on to the dialog and raises FolderChanged.
            txtFolderPath.Text = value
        End Set
    End Property

    '新しいフォルダボタンの表示を設定する《プロパティ》
    Public Property ShowNewFolderButton() As Boolean
        Get
            Return FolderBrowserDialog.ShowNewFolderButton
        End Get
        Set(ByVal value As Boolean)
            FolderBrowserDialog.ShowNewFolderButton = value
        End Set
    End Property

    'コントロール全体の大きさを変更した時のｲﾍﾞﾝﾄ
    Private Sub FolderBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps a 5-pixel gap before the button and pins the button to the right edge, since its
        ' Left works out to Me.Width - btnOpen.Width.
        txtFolderPath.Width = Me.Width - btnOpen.Width - 5
        btnOpen.Left = txtFolderPath.Width + 5
    End Sub

    'マウスを乗せるとToolTipが表示される
    Private Sub txtFolderPath_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtFolderPath.MouseMove
        ' The tooltip is refreshed on each move, so it always shows the current text, even when
        ' the box is too narrow for it.
        ToolTip1.SetToolTip(txtFolderPath, txtFolderPath.Text)
    End Sub

    'TextBoxの文字列が変わった場合のｲﾍﾞﾝﾄ
    Private Sub txtFolderPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFolderPath.TextChanged
        'FolderBrowserDialogの初期フォルダにする
        FolderBrowserDialog.SelectedPath = txtFolderPath.Text

        ' TextChanged fires only on a real change, so setting the same path twice raises this
        ' once.
        RaiseEvent FolderChanged(txtFolderPath.Text)
    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' On cancel the text is unchanged; on OK the assignment runs TextChanged, which raises
        ' FolderChanged.
        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFolderPath.Text = FolderBrowserDialog.SelectedPath
        End If
    End Sub

    Public Event FolderChanged(ByVal FolderPath As String)
End Class
