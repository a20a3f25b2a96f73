''' <summary>
''' Lets the user pick a comma-separated census commuting file, lists of residence and workplace
''' code prefixes, and an output workbook, then sums workers per residence code and writes the
''' totals to Excel. btnOK_Click reads the file line by line, builds a residence code and a
''' workplace code from columns chosen by the summary level, and keeps a row only when both codes
''' start with an entry from the matching list. Kept rows go through Check_OD_Worker, which merges
''' them into OD_Worker by residence code, and Excel_Out then writes that array. O_Place and D_Place
''' must be refilled from the list boxes before reading starts, because Check_OD_Worker also reads
''' D_Place.
''' </summary>
Public Class frmCTPP
    ''' <summary>
    ''' One aggregated entry per distinct residence code; only the first OD_Worker_Count slots are
    ''' in use, and the array is grown in steps of 1000.
    ''' </summary>
    Private OD_Worker() As d_info
    Private OD_Worker_Count As Integer
    ''' <summary>
    ''' Residence and workplace prefix lists, copied from the two list boxes at the start of each
    ''' run.
    ''' </summary>
    Private O_Place As New ArrayList
    Private D_Place As New ArrayList
    ''' <summary>
    ''' Returns the index of the first list entry that is a prefix of Moji, or -1 when none is. For
    ''' example, with entries {"36", "06"} and Moji "06037", entry 0 fails and entry 1 matches, so 1
    ''' is returned. An empty entry matches every string, because Left(Moji, 0) is "".
    ''' </summary>
    Private Function Check_Place(ByRef C_Array As ArrayList, ByVal Moji As String) As Integer
        Dim i As Integer
        Dim t_String As String
        Dim t_Len As Integer
        Check_Place = -1

        For i = 0 To C_Array.Count - 1
            t_String = C_Array.Item(i)
            t_Len = Len(t_String)
            If Microsoft.VisualBasic.Left(Moji, t_Len) = t_String Then
                '見つかった
                Check_Place = i
                Exit Function
            End If
        Next i

    End Function
    ''' <summary>
    ''' Writes one header row and then one row per OD_Worker entry (code, worker total, inner flag)
    ''' into a new workbook, saves it to FileSaveBox.FileName, and closes Excel. It expects
    ''' OD_Worker and OD_Worker_Count to be filled by btnOK_Click first.
    ''' </summary>
    Private Sub Excel_Out()
        Dim O_List(,) As Object
        Dim i As Integer
        Dim tract_Code_Vertion As Integer

        Dim save_path As String
        save_path = FileSaveBox.FileName
        Dim objApp As Object
        objApp = CreateObject("Excel.Application")

        ProgressLabel.SetInitialData("Excel出力中", OD_Worker_Count)


        Dim objBooks As Object
        Dim objBook As Object
        Dim objSheets As Object
        Dim objSheet As Object
        Dim objCells As Object
        Dim objRange As Object
        Dim file_Format As Integer

        objBooks = objApp.Workbooks
        objBook = objBooks.Add
        objSheets = objBook.Worksheets

        objSheet = objSheets.item(1)
        objCells = objSheet.Cells

        'シートのセルのデータ型定義
        objRange = objSheet.Range("1:4")
        objRange.NumberFormat = "@"
        MRComObject(objRange)
        objRange = objSheet.Range("A:C")
        objRange.NumberFormat = "@"
        MRComObject(objRange)
        objRange = objSheet.Range("J:M")
        objRange.NumberFormat = "@"
        MRComObject(objRange)

        '項目
        ReDim O_List(0, 2)

        O_List(0, 0) = "Census Tract COde"
        O_List(0, 1) = "Number of Worker Commuting Specified Areas"
        O_List(0, 2) = "Inner Flag"

        objRange = objSheet.Range("A1:C1")
        objRange.value = O_List
        MRComObject(objRange)

        ' Row counter: the header sits in row 1, so the first data entry goes to row 2.
        tract_Code_Vertion = 1

        For i = 0 To OD_Worker_Count - 1
            ' A trailing "00" is dropped from the written code, so "06037120100" is written as
            ' "060371201"; any other code is written unchanged.
            If Microsoft.VisualBasic.Right(OD_Worker(i).Ctract_Code, 2) = "00" Then
                O_List(0, 0) = Microsoft.VisualBasic.Left(OD_Worker(i).Ctract_Code, Len(OD_Worker(i).Ctract_Code) - 2)
            Else
                O_List(0, 0) = OD_Worker(i).Ctract_Code
            End If

            O_List(0, 1) = OD_Worker(i).Num
            O_List(0, 2) = OD_Worker(i).in_F


            ' The same 1x3 array is reused for every entry and written to one row at a time.
            objRange = objSheet.Range("A" & tract_Code_Vertion + 1 & ":C" & tract_Code_Vertion + 1)
            objRange.value = O_List
            MRComObject(objRange)

            tract_Code_Vertion += 1
            If i Mod 100 = 0 Then ProgressLabel.Value = i
        Next i

        ' For version numbers below 12 the workbook is saved with its default format; otherwise
        ' format code 56 is passed explicitly.
        If Val(objApp.version) < 12 Then
            objBook.SaveAs(save_path)
        Else
            file_Format = 56
            objBook.SaveAs(save_path, file_Format)
        End If

        ' The sheet-level COM references go to MRComObject before the workbook is closed, and the
        ' workbook ones before Excel quits.
        MRComObject(objCells)
        MRComObject(objSheet)
        MRComObject(objSheets)

        ' Close(False) discards unsaved changes; the file has already been written by SaveAs.
        objBook.Close(False)

        MRComObject(objBook)
        MRComObject(objBooks)

        objApp.quit()

        MRComObject(objApp)

        ProgressLabel.Visible = False

    End Sub

    ''' <summary>
    ''' Merges one kept input row into OD_Worker: adds worker_num to an existing entry with the same
    ''' code, or appends a new entry. The search is linear, so each call costs time proportional to
    ''' the number of distinct codes found so far.
    ''' </summary>
    Private Sub Check_OD_Worker(ByVal c_tract As String, ByVal worker_num As Integer)
        Dim Find_F As Boolean
        Dim i As Integer
        Dim k As Integer

        Find_F = False

        For i = 0 To OD_Worker_Count - 1
            If OD_Worker(i).Ctract_Code = c_tract Then
                k = i
                Find_F = True
                Exit For
            End If
        Next i

        If Find_F = False Then
            k = OD_Worker_Count

            ' Grows the array only when the next slot is past its upper bound, adding 1000 extra
            ' slots at a time.
            If UBound(OD_Worker) < k Then
                ReDim Preserve OD_Worker(k + 1000)
            End If

            With OD_Worker(k)
                .Ctract_Code = c_tract
                .Num = worker_num

                ' The inner flag asks whether the residence code also starts with one of the
                ' workplace prefixes. It is set only when the entry is created; later merges do
                ' not change it.
                If Check_Place(D_Place, c_tract) <> -1 Then
                    .in_F = True
                Else
                    .in_F = False
                End If

            End With

            OD_Worker_Count += 1

        Else
            With OD_Worker(k)
                .Num += worker_num
            End With
        End If

    End Sub

    Private Sub frmCTPP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On first use, the settings-file folder defaults to the application directory.
        If My.Settings.CTPPSetteiFolder = "" Then
            My.Settings.CTPPSetteiFolder = My.Application.Info.DirectoryPath
        End If

        With FileOpenBox
            .FileName = My.Settings.CTPPFolder
            .Filter = "CSVファイル (*.csv)|*.csv|All files (*.*)|*.*"
            ' The string "1" is converted back to the integer FilterIndex, which selects the first
            ' filter.
            .FilterIndex = CStr(1)
        End With

        With FileSaveBox
            .DefaultExt = "xls"
            .Filter = "Excel Files (*.xls)| *.xls|All files (*.*)|*.*"
            .FilterIndex = CStr(1)
        End With

    End Sub

    Private Sub btnAddResidence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddResidence.Click
        With txtResidenceRestriction
            If Not .Text = "" Then
                lstResidenceRestriction.Items.Add(.Text)
                .Text = ""
            End If
        End With
    End Sub

    Private Sub txtResidenceRestriction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtResidenceRestriction.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtResidenceRestriction
                If .Text = "" Then
                    MsgBox("文字が設定してありません。", MsgBoxStyle.Exclamation)
                Else
                    lstResidenceRestriction.Items.Add(.Text)
                    .Text = ""
                End If
            End With
        End If
    End Sub

    Private Sub txtWorkPlaceRestriction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWorkPlaceRestriction.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtWorkPlaceRestriction
                If .Text = "" Then
                    MsgBox("文字が設定してありません。", MsgBoxStyle.Exclamation)
                Else
                    lstWorkPlaceRestriction.Items.Add(.Text)
                    .Text = ""
                End If
            End With
        End If
    End Sub

    Private Sub btnResidenceDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResidenceDelete.Click
        With lstResidenceRestriction
            ' SelectedIndex gives the lowest selected index, so the loop removes the selected
            ' items one at a time until none are left selected.
            While .SelectedIndex <> -1
                .Items.RemoveAt(.SelectedIndex)
            End While
        End With
    End Sub

    Private Sub btnWorkPlaceDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWorkPlaceDelete.Click
        With lstWorkPlaceRestriction
            While .SelectedIndex <> -1
                .Items.RemoveAt(.SelectedIndex)
            End While
        End With
    End Sub

    Private Sub btnAddWorkPlace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddWorkPlace.Click
        With txtWorkPlaceRestriction
            If Not .Text = "" Then
                lstWorkPlaceRestriction.Items.Add(.Text)
                .Text = ""
            End If
        End With
    End Sub

    ''' <summary>
    ''' Checks that both file paths are set, takes a snapshot of the prefix lists, reads the input,
    ''' aggregates the matching rows, writes the workbook, and offers to open it.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim String_R As String
        Dim String_V As ArrayList
        Dim OD_Worker_Num As Integer
        Dim f_i As Object
        Dim o_s As Object
        Dim c_Code As String
        Dim w_Code As String
        Dim index_f As Integer
        Dim ii As Integer
        Dim read_count As Integer

        If FileOpenBox.FileNameWidthoutFolder = "" Then
            MsgBox("元のファイルが指定してありません。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If FileSaveBox.FileNameWidthoutFolder = "" Then
            MsgBox("出力ファイルが指定してありません。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        O_Place.Clear()
        O_Place.AddRange(lstResidenceRestriction.Items)

        D_Place.Clear()
        D_Place.AddRange(lstWorkPlaceRestriction.Items)

        Dim FIP_Code_F As Boolean

        ' The radio button picks one of two alternate column sets at summary levels 60, 72 and
        ' 160.
        FIP_Code_F = rdbFIPSCode.Checked


        o_s = New System.IO.StreamReader(FileOpenBox.FileName, System.Text.Encoding.GetEncoding("Shift-JIS"))
        f_i = New System.IO.FileInfo(FileOpenBox.FileName)
        ' The first line is read and discarded before the loop, so the header line is never
        ' parsed.
        String_R = o_s.Readline

        OD_Worker_Count = 0
        ProgressLabel.SetInitialData("ファイル読み込み中", f_i.Length)

        ' Resets the aggregation array for a new run; entries from an earlier run remain in the
        ' slots but are ignored because OD_Worker_Count is 0.
        ReDim OD_Worker(1000)

        index_f = 0
        ii = 0
        read_count = 0
        Do
            String_R = o_s.Readline
            ' Approximate position in the file for the progress display: the characters in the
            ' line plus two for the line break, compared against the file length in bytes.
            ii = ii + Len(String_R) + 2
            String_V = String_Cut(String_R, ",")

            '255があるため修正()
            String_V(6) = Mid(String_V(6), 2)
            String_V(15) = Mid(String_V(15), 2)

            ' Defaults, the same as the tract case, used when column 4 holds a level not listed
            ' below.
            w_Code = String_V(15) & String_V(16) & String_V(21)
            c_Code = String_V(6) & String_V(7) & String_V(12)

            ' Column 4 selects the summary level. Columns 6 onward build the residence code and
            ' columns 15 onward build the workplace code, joined without separators. For example,
            ' at level 50 the residence code is column 6 followed by column 7.
            Select Case Val(String_V(4))
                Case 40
                    '40　州
                    w_Code = String_V(15)
                    c_Code = String_V(6)
                Case 50
                    'カウンティー
                    w_Code = String_V(15) & String_V(16)
                    c_Code = String_V(6) & String_V(7)
                Case 60
                    'カウンティーsab
                    If FIP_Code_F Then
                        w_Code = String_V(15) & String_V(16) & String_V(17)
                        c_Code = String_V(6) & String_V(7) & String_V(8)
                    Else
                        w_Code = String_V(15) & String_V(16) & String_V(18)
                        c_Code = String_V(6) & String_V(7) & String_V(9)
                    End If
                Case 72
                    'プレース
                    If FIP_Code_F Then
                        w_Code = String_V(15) & String_V(16) & String_V(17) & String_V(19)
                        c_Code = String_V(6) & String_V(7) & String_V(8) & String_V(10)
                    Else
                        w_Code = String_V(15) & String_V(16) & String_V(18) & String_V(20)
                        c_Code = String_V(6) & String_V(7) & String_V(9) & String_V(11)
                    End If
                Case 140
                    'センサストラクト
                    w_Code = String_V(15) & String_V(16) & String_V(21)
                    c_Code = String_V(6) & String_V(7) & String_V(12)
                Case 160
                    'ブロックグループ
                    If FIP_Code_F Then
                        w_Code = String_V(15) & String_V(19)
                        c_Code = String_V(6) & String_V(10)
                    Else
                        w_Code = String_V(15) & String_V(20)
                        c_Code = String_V(6) & String_V(11)
                    End If
                Case 942, 944
                    'pumsa5
                    w_Code = String_V(15) & String_V(16) & String_V(23)
                    c_Code = String_V(6) & String_V(7) & String_V(14)
            End Select

            '指定された州か？
            If Check_Place(O_Place, c_Code) <> -1 Then
                '指定された州か？
                If Check_Place(D_Place, w_Code) <> -1 Then

                    ' Column 26 holds the worker count; Val gives 0 for non-numeric text.
                    OD_Worker_Num = Val(String_V(26))
                    Check_OD_Worker(c_Code, OD_Worker_Num)

                    index_f = index_f + 1
                End If
            End If

            read_count = read_count + 1
            If read_count Mod 100 = 0 Then ProgressLabel.Value = ii
            ' EndOfStream is checked after each line is processed, so the last line is handled
            ' before the loop ends.
            If o_s.EndOfStream = False Then
            Else
                Exit Do

            End If
        Loop

        o_s.close()

        ProgressLabel.Visible = False

        '今まで吸い上げたのを全部出力
        Excel_Out()

        MsgBox("データを抽出しました。" & vbCrLf & "出力ファイル" & vbCrLf & FileSaveBox.FileName)
        If MsgBox("出力したファイルを開きますか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            System.Diagnostics.Process.Start(FileSaveBox.FileName)
        End If


    End Sub
    Private Sub btnEND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEND.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Stores the real maximum in Tag as a string and runs the bar as a 0–100 percentage.
    ''' </summary>
    Public Sub ProgressBar_Set(ByRef Bar As System.Windows.Forms.ProgressBar, ByVal Max As Integer)
        With Bar
            .Tag = CStr(Max)
            .Maximum = 100
            .Minimum = 0
            .Value = 0
            .Visible = True
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Turns V into a percentage of the maximum stored in Tag. It redraws only when the tens digit
    ''' goes up, so the display moves in steps of about 10%. For example, with Tag "2000" and V 450
    ''' the result is 22; from a current Value of 15, 2 &gt; 1, so the bar is set to 22. Values
    ''' above 100 are capped at 100.
    ''' </summary>
    Public Sub ProgressBar_Half(ByRef Bar As System.Windows.Forms.ProgressBar, ByVal V As Single)
        Dim v_h As Integer
        With Bar

            v_h = Int(V / Val(.Tag) * 100)
            If v_h \ 10 > .Value \ 10 Then
                If v_h > .Maximum Then v_h = .Maximum
                .Value = v_h
                Bar.Refresh()
            End If
        End With
    End Sub
    Public Sub ProgressBar_End(ByRef Bar As System.Windows.Forms.ProgressBar)
        With Bar
            .Visible = False
        End With
    End Sub

    Public Sub ProgressBar_and_Label_Set(ByRef Bar As System.Windows.Forms.ProgressBar, ByVal Max As Integer, _
                                            ByRef Lbl As System.Windows.Forms.Label, ByVal Cap As String)
        With Lbl
            .Text = Cap
            .Visible = True
            .Refresh()
        End With
        ' With Max 0 the bar is only hidden, and Tag is left unset.
        If Max = 0 Then
            Bar.Visible = False
        Else
            ProgressBar_Set(Bar, Max)
        End If
    End Sub

    Public Sub ProgressBar_and_Label_End(ByRef Bar As System.Windows.Forms.ProgressBar, ByRef Lbl As System.Windows.Forms.Label)
        With Bar
            .Visible = False
            .Refresh()
        End With
        With Lbl
            .Visible = False
            .Refresh()
        End With
    End Sub


    Private Sub btnCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCodeList.Click
        If MsgBox("Excelで州・カウンティ等のコードリストを表示します。", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Opens the file by name relative to the current working directory, using the program
            ' registered for .xls files.
            System.Diagnostics.Process.Start("geo_code_list.xls")
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        ' Opens the data download page in the default browser.
        System.Diagnostics.Process.Start("http://www.transtats.bts.gov/DL_SelectFields.asp?Table_ID=1348&DB_Short_Name=CTPP%202000")

    End Sub

    ''' <summary>
    ''' Proposes an output path (same folder and name, .xls extension) only when none is set yet,
    ''' and remembers the input path in settings for the next session.
    ''' </summary>
    Private Sub FileOpenBox_FilePathChanged(ByVal FilePath As String) Handles FileOpenBox.FilePathChanged
        With FileOpenBox
            If FileSaveBox.FileNameWidthoutFolder = "" And .FileNameWidthoutFolder <> "" Then
                FileSaveBox.FileName = .Folder & "\" & .FileNameWithoutExtension & ".xls"
            End If
            My.Settings.CTPPFolder = .FileName
        End With
    End Sub

    ''' <summary>
    ''' Shared handler for both save buttons. L_Box starts as a new empty list, so a sender that is
    ''' neither button reaches the "no settings" message.
    ''' </summary>
    Private Sub btnSaveSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveRSettei.Click, btnSaveWSettei.Click
        Dim o_s As String
        Dim Temp_o_s As String
        Dim L_Box As New ListBox
        o_s = ""

        '自分が押されたボタンかを判断
        If sender Is btnSaveRSettei Then
            L_Box = lstResidenceRestriction
        End If
        If sender Is btnSaveWSettei Then
            L_Box = lstWorkPlaceRestriction
        End If

        If L_Box.Items.Count = 0 Then
            MsgBox("設定がありません。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Each entry is followed by a line break, and WriteLine adds one more at the end; the
        ' loader skips blank lines, so the extra line does no harm when the file is read back.
        For Each Temp_o_s In L_Box.Items
            o_s = o_s & Temp_o_s & vbCrLf
        Next

        Dim saveRE As DialogResult
        Dim s_W As Object

        With SaveFileDialog
            .InitialDirectory = My.Settings.CTPPSetteiFolder
            .FileName = ""
            .Filter = "TXTファイル(*.txt)|*.txt|All Files(*.*)|*.*"
            .DefaultExt = "txt"
            saveRE = .ShowDialog()
        End With

        If saveRE = DialogResult.OK Then
            s_W = New System.IO.StreamWriter(SaveFileDialog.FileName)
            s_W.WriteLine(o_s)
            s_W.close()

            ' Remembers the folder so the next save or load dialog opens there.
            My.Settings.CTPPSetteiFolder = System.IO.Path.GetDirectoryName(SaveFileDialog.FileName)
            MsgBox(SaveFileDialog.FileName & "に出力しました。")
        End If

    End Sub

    ''' <summary>
    ''' Shared handler for both load buttons. The target list is cleared after confirmation but
    ''' before the dialog opens, so cancelling the dialog leaves the list empty.
    ''' </summary>
    Private Sub btnLoadSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadRSettei.Click, btnLoadWSettei.Click
        Dim o_s As String
        Dim L_Box As New ListBox
        o_s = ""

        '自分が押されたボタンかを判断
        If sender Is btnLoadRSettei Then
            L_Box = lstResidenceRestriction
        End If
        If sender Is btnLoadWSettei Then
            L_Box = lstWorkPlaceRestriction
        End If

        If L_Box.Items.Count Then
            If MsgBox("現在の設定は削除されます。よろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        L_Box.Items.Clear()

        Dim LoadRE As DialogResult
        Dim S_R As String

        Dim o_s_R As Object

        With OpenFileDialog
            .InitialDirectory = My.Settings.CTPPSetteiFolder
            .FileName = ""
            .Filter = "TXTファイル(*.txt)|*.txt|All Files(*.*)|*.*"
            .DefaultExt = "txt"
            LoadRE = .ShowDialog()
        End With


        If LoadRE = DialogResult.OK Then
            o_s_R = New System.IO.StreamReader(OpenFileDialog.FileName)

            With L_Box
                Do
                    S_R = o_s_R.Readline
                    ' Blank lines are skipped, which also drops the trailing empty line written by
                    ' the save handler.
                    If Not S_R = "" Then .Items.Add(S_R)
                    If o_s_R.EndOfStream = False Then
                    Else
                        Exit Do
                    End If
                Loop
            End With

            o_s_R.close()

            My.Settings.CTPPSetteiFolder = System.IO.Path.GetDirectoryName(OpenFileDialog.FileName)
            MsgBox("設定を" & OpenFileDialog.FileName & "から取り込みました。")
        End If

    End Sub

    Private Sub FileSaveBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSaveBox.Load

    End Sub

    ''' <summary>
    ''' Aggregated result for one residence code: the code, the summed worker count, and whether the
    ''' code also matches a workplace prefix.
    ''' </summary>
    Private Structure d_info
        Public Ctract_Code As String
        Public Num As Integer
        Public in_F As Boolean
    End Structure

End Class
