Imports System.IO

Public Class FileSaveBox

    'ﾌｧｲﾙ名を設定する《プロパティ》
    Public Property FileName() As String
        Get
            Return txtFilePath.Text
        End Get
        Set(ByVal value As String)
            ' TextChanged then replaces this with only the file-name part whenever the text
            ' changes.
            SaveFileDialog.FileName = value
            txtFilePath.Text = value
        End Set
    End Property

    'ﾌｨﾙﾀを設定する《プロパティ》
    Public Property Filter() As String
        Get
            Return SaveFileDialog.Filter
        End Get
        Set(ByVal value As String)
            SaveFileDialog.Filter = value
        End Set
    End Property

    '既定の拡張子を設定する《プロパティ》
    Public Property DefaultExt() As String
        Get
            Return SaveFileDialog.DefaultExt
        End Get
        Set(ByVal value As String)
            SaveFileDialog.DefaultExt = value
        End Set
    End Property

    'ﾌｨﾙﾀ操作を設定する《プロパティ》
    Public Property FilterIndex() As String
        Get
            Return SaveFileDialog.FilterIndex
        End Get
        Set(ByVal value As String)
            ' The dialog's index is an Integer and 1-based, so the String must be numeric.
            SaveFileDialog.FilterIndex = value
        End Set
    End Property

    'タイトル名を設定する《プロパティ》
    Public Property Title() As String
        Get
            Return SaveFileDialog.Title
        End Get
        Set(ByVal value As String)
            SaveFileDialog.Title = value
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
    Private Sub FileSaveBox_Resize(ByVal sender As Object _
                        , ByVal e As System.EventArgs) Handles MyBase.Resize
        ' At the default width 288 the text box gets 240 and the button moves to 245, leaving a
        ' 5-pixel gap.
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
        'SaveFileDialogのFileNameプロパティへセット
        FileNameOnly = Path.GetFileName(txtFilePath.Text)
        ' Only the name goes to the dialog, because its starting folder comes from
        ' InitialDirectory.
        SaveFileDialog.FileName = FileNameOnly

        'txtFilePathのフォルダだけを取得して
        'SaveFileDialogのInitialDirectoryプロパティへセット
        If txtFilePath.Text <> "" Then FolderName = Path.GetDirectoryName(txtFilePath.Text)

        ' A root or empty text has no parent folder, so the whole text becomes the starting folder.
        If FolderName Is Nothing Then
            SaveFileDialog.InitialDirectory = txtFilePath.Text
        Else
            SaveFileDialog.InitialDirectory = FolderName
        End If

        ' This fires on every edit that leaves a usable path, including each keystroke and the
        ' FileName setter.
        RaiseEvent FilePathChanged(txtFilePath.Text)

    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        ' On cancel the text is unchanged; on OK the assignment runs TextChanged, which raises
        ' FilePathChanged.
        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFilePath.Text = SaveFileDialog.FileName
        End If

    End Sub

    Public Event FilePathChanged(ByVal FilePath As String)
End Class
