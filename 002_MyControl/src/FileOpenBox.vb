Imports System.IO

Public Class FileOpenBox

    'ﾌｧｲﾙ名を設定する《プロパティ》
    Public Property FileName() As String
        Get
            Return txtFilePath.Text
        End Get
        Set(ByVal value As String)
            ' TextChanged then replaces this with only the file-name part whenever the text
            ' changes.
            OpenFileDialog.FileName = value
            txtFilePath.Text = value
        End Set
    End Property

    'ﾌｨﾙﾀを設定する《プロパティ》
    Public Property Filter() As String
        Get
            Return OpenFileDialog.Filter
        End Get
        Set(ByVal value As String)
            OpenFileDialog.Filter = value
        End Set
    End Property

    '既定の拡張子を設定する《プロパティ》
    Public Property DefaultExt() As String
        Get
            Return OpenFileDialog.DefaultExt
        End Get
        Set(ByVal value As String)
            OpenFileDialog.DefaultExt = value
        End Set
    End Property

    'ﾌｨﾙﾀ操作を設定する《プロパティ》
    Public Property FilterIndex() As String
        Get
            ' The dialog's index is an Integer and 1-based, so a value passed through this String
            ' property must be numeric.
            Return OpenFileDialog.FilterIndex
        End Get
        Set(ByVal value As String)
            OpenFileDialog.FilterIndex = value
        End Set
    End Property

    '複数選択の設定《プロパティ》
    Public Property Multiselect() As Boolean
        Get
            Return OpenFileDialog.Multiselect
        End Get
        Set(ByVal value As Boolean)
            OpenFileDialog.Multiselect = value
        End Set
    End Property

    'タイトル名を設定する《プロパティ》
    Public Property Title() As String
        Get
            Return OpenFileDialog.Title
        End Get
        Set(ByVal value As String)
            OpenFileDialog.Title = value
        End Set
    End Property

    '拡張子を返す《読み込み専用プロパティ》
    Public ReadOnly Property Extension() As String
        Get
            Return Path.GetExtension(txtFilePath.Text)
        End Get
    End Property

    'ﾌｧｲﾙ名を返す（フォルダは含まない）《読み込み専用プロパティ》
    Public ReadOnly Property FileNameWidthoutFolder() As String
        Get
            Return Path.GetFileName(txtFilePath.Text)
        End Get
    End Property

    'ﾌｧｲﾙのあるフォルダ名を返す《読み込み専用プロパティ》
    Public ReadOnly Property Folder() As String
        Get
            ' For "C:\data\a.txt" this gives "C:\data", with "a.txt", "a" and ".txt" from the
            ' other parts.
            Return Path.GetDirectoryName(txtFilePath.Text)
        End Get
    End Property

    'ﾌｧｲﾙ名から拡張子を除去したものを返す《読み込み専用プロパティ》
    Public ReadOnly Property FileNameWithoutExtension() As String
        Get
            Return Path.GetFileNameWithoutExtension(txtFilePath.Text)
        End Get
    End Property

    'コントロール全体の大きさを変更した時のｲﾍﾞﾝﾄ
    Private Sub FileOpenBox_Resize(ByVal sender As Object _
                        , ByVal e As System.EventArgs) _
                        Handles MyBase.Resize

        ' The button keeps its width with a 5-pixel gap; at width 263 the text box gets 215 and
        ' the button moves to 220.
        txtFilePath.Width = Me.Width - btnOpen.Width - 5
        btnOpen.Left = txtFilePath.Width + 5

    End Sub

    'マウスを乗せるとToolTipが表示される
    Private Sub txtFilePath_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtFilePath.MouseMove
        If txtFilePath.Text.IndexOfAny(Path.GetInvalidPathChars) = -1 Then ToolTip1.SetToolTip(txtFilePath, Path.GetFileName(txtFilePath.Text))
    End Sub

    'TextBoxの文字列が変わった場合のｲﾍﾞﾝﾄ
    Private Sub txtFilePath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilePath.TextChanged

        Dim FileNameOnly As String
        Dim FolderName

        ' Text with a character that no path may hold, such as a quote or a pipe, would make the
        ' path calls below throw, so nothing is passed on until the user mends it.
        If txtFilePath.Text.IndexOfAny(Path.GetInvalidPathChars) <> -1 Then Exit Sub

        'txtFilePathからﾌｧｲﾙ名だけを取得し、
        'OpenFileDialogのFileNameプロパティへセット
        FileNameOnly = Path.GetFileName(txtFilePath.Text)
        ' Only the name goes to the dialog, because its starting folder comes from
        ' InitialDirectory.
        OpenFileDialog.FileName = FileNameOnly

        'txtFilePathのフォルダだけを取得して
        'OpenFileDialogのInitialDirectoryプロパティへセット
        If txtFilePath.Text <> "" Then FolderName = Path.GetDirectoryName(txtFilePath.Text)

        ' A root or empty text has no parent folder, so the whole text becomes the starting folder;
        ' a bare name leaves the folder part empty.
        If FolderName Is Nothing Then
            OpenFileDialog.InitialDirectory = txtFilePath.Text
        Else
            OpenFileDialog.InitialDirectory = FolderName
        End If

        ' This fires on every edit that leaves a usable path, including each keystroke and the
        ' FileName setter, with the raw text.
        RaiseEvent FilePathChanged(txtFilePath.Text)

    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        ' On cancel the text is unchanged; on OK the assignment runs TextChanged, which raises
        ' FilePathChanged. With Multiselect, only the first selected file is shown.
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFilePath.Text = OpenFileDialog.FileName
        End If

    End Sub

    Public Event FilePathChanged(ByVal FilePath As String)

    Private Sub FileOpenBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
