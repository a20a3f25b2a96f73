''' <summary>
''' Lets the user browse or search the loaded table catalogue (Table_Data, with each table's item
''' names in Item_Data), read one table's details and pass the chosen table to the download dialog.
''' ShowList rebuilds lstData and Enable_Table together, so that row n of the list stands for table
''' Enable_Table(n). The selection and download handlers depend on that mapping to find the real
''' table. The list is rebuilt on load, on either radio button click, and on search, which Enter
''' also triggers through AcceptButton.
''' </summary>
Public Class frmDataSearch
    ''' <summary>
    ''' Holds Table_Data indexes in list-row order, because search mode skips tables and row numbers
    ''' then no longer equal table numbers.
    ''' </summary>
    Private Enable_Table As New ArrayList      '使用可能な表のリスト

    Private Sub frmDataSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With lstData
            .Columns.Add("Summry File", 60)
            .Columns.Add("ファイル番号", 70)
            .Columns.Add("表タイトル", 250)
            .Columns.Add("母集団", 120)
        End With

        rdbAllShow.Checked = True     '全部表示にチェックをいれる
        Me.AcceptButton = btnSearch      '改行した時にbtnSearch_Clickを発生させます
        Call ShowList()

    End Sub
    ''' <summary>
    ''' Clears the detail text and the row map first, so an old selection cannot point at a table
    ''' from the previous list.
    ''' </summary>
    Private Sub ShowList()
        Dim i As Integer, j As Integer
        Dim Search_words As String
        Dim find As Boolean
        Dim k As Integer

        txtTableDetail.Text = ""    'から文字に初期化

        Enable_Table.Clear()         '使用可能な表のリストをクリア

        If rdbAllShow.Checked Then
            lstData.Items.Clear()        'リストをクリア

            ' In show-all mode every table is added in order, so row i is table i and
            ' lstData.Items(i) is the row just added.
            For i = 0 To Table_Data_Num - 1
                Enable_Table.Add(i)
                lstData.Items.Add(CStr(Table_Data(i).sfx))          'SummryFILEの番号
                lstData.Items(i).SubItems.Add(CStr(Table_Data(i).FTPfilenum))
                lstData.Items(i).SubItems.Add(Table_Data(i).Name)       '表のタイトル
                lstData.Items(i).SubItems.Add(Table_Data(i).Universe)   '母集団
            Next i
        End If
        If rdbSearchShow.Checked Then
            lstData.Items.Clear()        'リストをクリア
            j = 0
            Search_words = txtSearch.Text     '検索する文字列

            ' A table matches if its title or any one of its item names passes Check_MultiWords_in
            ' against the search text. The item check stops at the first hit.
            For i = 0 To Table_Data_Num - 1
                find = False
                With Table_Data(i)
                    If Check_MultiWords_in(.Name, Search_words, False) Then     '全てのスペースを取り除いて比較
                        find = True
                    End If
                    If find = False Then        '項目から検索する場合
                        For k = 0 To .Item_num - 1      '各表のk番目の項目
                            ' A table's items sit in Item_Data as a run of Item_num entries that
                            ' starts at Item_Name_Start_Pos.
                            If Check_MultiWords_in(Item_Data(k + .Item_Name_Start_Pos).Name, Search_words, False) Then
                                find = True
                                Exit For
                            End If
                        Next k
                    End If
                    If find = True Then
                        Enable_Table.Add(i)                     '検索された結果のtable番号を覚えておく
                        lstData.Items.Add(CStr(.sfx))           'SummryFILEの番号
                        ' j counts only matched rows, so the sub-items go on the row just added
                        ' and not on row i. For example, if tables 3 and 7 match, Enable_Table
                        ' becomes {3, 7} and the rows are 0 and 1.
                        lstData.Items(j).SubItems.Add(CStr(.FTPfilenum))
                        lstData.Items(j).SubItems.Add(.Name)    '表のタイトル
                        lstData.Items(j).SubItems.Add(.Universe)   '母集団
                        j = j + 1           '見つかった表の数を目印しておく
                    End If
                End With
            Next i

        End If
    End Sub

    ''' <summary>
    ''' Handles clicks on both radio buttons, so switching mode refreshes the list at once.
    ''' </summary>
    Private Sub rdbAllShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSearchShow.Click, rdbAllShow.Click
        Call ShowList()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Call ShowList()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' Typing in the search box selects search mode, but the list is not filtered until search
        ' is pressed or Enter is hit.
        rdbSearchShow.Checked = True
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub lstData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstData.Click

    End Sub

    Private Sub lstData_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstData.SelectedIndexChanged
        Dim true_num As Integer      '真の表の番号
        Dim i As Integer
        Dim str As String = ""

        If lstData.SelectedItems.Count = 0 Then     '選択されていない場合
            Exit Sub
        End If

        ' The row is mapped to its table through Enable_Table. With the {3, 7} example above,
        ' selecting row 1 shows table 7.
        true_num = Enable_Table(lstData.SelectedIndices(0))  '本当の番号
        With Table_Data(true_num)            ' 真の番号を入れておく
            str = .Code & ":" & .Name & vbCrLf              '表名
            str = str & "Summry File:" & CStr(.sfx) & vbCrLf    'sfx
            str = str & "ファイル番号:" & CStr(.FTPfilenum) & vbCrLf   'ファイル番号
            str = str & "母集団:" & .Universe & vbCrLf        '母集団
            str = str & "項目数:" & .Item_num & vbCrLf       '項目数
            str = str & vbCrLf

            For i = 0 To .Item_num - 1
                ' Item numbers are shown from 1, while the Item_Data offset counts from 0.
                str = str & i + 1 & ":" & Item_Data(i + .Item_Name_Start_Pos).Name & vbCrLf
            Next

        End With

        txtTableDetail.Text = str
    End Sub

    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Dim true_num As Integer      '真の表の番号
        Dim Summry_idx As Integer   'Summry FILE番号
        Dim FTPfile_num As Integer   'summry FILEの中のファイルの番号

        Dim dlg As New frmDownloadSF

        If lstData.SelectedItems.Count = 0 Then     '選択されていない場合
            MsgBox("データを選択してください。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Uses the same row-to-table mapping as the detail view, then passes that table's summary
        ' file number and file number to the download dialog.
        true_num = Enable_Table(lstData.SelectedIndices(0))     '本当の番号を得る
        Summry_idx = Table_Data(true_num).sfx
        FTPfile_num = Table_Data(true_num).FTPfilenum

        Call dlg.ShowDialog(Me, Summry_idx, FTPfile_num)

    End Sub
End Class
