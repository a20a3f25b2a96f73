' Converts census summary-file data from a chosen folder into one CSV or Excel workbook per data
' file, through a four-page wizard whose current page is whichever group box is visible. The Next
' button first checks the folder for files of the selected summary file number, then fills the
' state and subgroup lists, then builds the table checklist from files actually present, and
' finally extracts. Extraction reads the state's geo header file once, keeps only records at the
' chosen summary level and indexes them by logical record number, then streams each needed data
' file and joins each line to its header record. The shared fields sfx, SumLevel, Enable_Table,
' GeoHeader and GeoHeader_Got carry state between these steps, so each page's setup must run
' before the next page uses them.
Option Explicit On
Public Class frmUSCensus
    ''' <summary>
    ''' Holds Table_Data indices in the same order as the items of chklTable, so a checklist
    ''' position maps straight to its table definition; Data_File_Check rebuilds both together.
    ''' </summary>
    Dim Enable_Table As ArrayList = New ArrayList '実際にファイルのある表のリスト
    ''' <summary>
    ''' One geo header record parsed from a fixed-width line of the geo file; Area and Pop_Density
    ''' are not read from the file but computed after the whole file is loaded.
    ''' </summary>
    Structure GeoHeaderData_Info
        Dim Summary_Level As String
        Dim Logical_Record_Number As String
        Dim Region As String
        Dim Division As String
        Dim State_FIPS As String
        Dim County As String
        Dim County_Subdivision_FIPS As String
        Dim Census_Tract As String
        Dim Block_Group As String
        Dim Metropolitan_Statistical_Area As String
        Dim Consolidated_Metropolitan_Statistical_Area As String
        Dim Metropolitan_Area_Central_City_Indicator As String
        Dim Primary_Metropolitan_Statistical_Area As String
        Dim Area_Land As Single
        Dim Area_Water As Single
        Dim Area_Name As String
        Dim Area As Single
        Dim Population_Count As Integer
        Dim Housing_Unit_Count As Integer
        ''' <summary>
        ''' Population per unit of Area, rounded to a whole number when stored.
        ''' </summary>
        Dim Pop_Density As Integer
    End Structure
    ''' <summary>
    ''' Records at the selected summary level only; just the first NumOf_Got_GeoHeader entries are
    ''' filled, the rest is spare capacity from growing in blocks of 1000.
    ''' </summary>
    Dim GeoHeader() As GeoHeaderData_Info
    Dim NumOf_Got_GeoHeader As Integer
    ''' <summary>
    ''' Lookup from logical record number to position in GeoHeader, or -1 when that record is not at
    ''' the selected level; each data line uses it to find its header record in one step.
    ''' </summary>
    Dim GeoHeader_Got() As Integer
    ''' <summary>
    ''' First three characters of the summary-level combo text, e.g. "140"; set just before the geo
    ''' file is read and used both to filter records and to choose the code layout in Get_Code_Area.
    ''' </summary>
    Dim SumLevel As String
    ''' <summary>
    ''' Summary file number 1 to 4, set by sfx_Get; it picks the file extension (.uf1 to .uf4) and
    ''' whether subgroups apply (2 and 4 only).
    ''' </summary>
    Dim sfx As Int16

    Private Sub frmUSCensus_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Saves both folders so the next Load can restore them.
        My.Settings.DataFolder = FolderBoxInput.FolderPath
        My.Settings.CSVFolder = FolderBoxOutput.FolderPath
    End Sub

    Private Sub frmUSCensus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ScreenWidth As Integer

        '設定値を選択(フォルダの選択)
        FolderBoxInput.FolderPath = My.Settings.DataFolder
        FolderBoxOutput.FolderPath = My.Settings.CSVFolder

        '初期の状態を設定
        With gbDataFolder
            ' All four pages take gbTable's size and position so they overlap exactly and only the
            ' visible one shows.
            .Size = gbTable.Size
            .Location = gbTable.Location
            .Visible = True
        End With
        With gbOutput
            .Size = gbTable.Size
            .Location = gbTable.Location
            .Visible = False
        End With
        With gbArea
            .Size = gbTable.Size
            .Location = gbTable.Location
            .Visible = False
        End With
        gbTable.Visible = False
        btnBack.Enabled = False

        'フォームの大きさを設定
        With gbTable
            ' The button panel sits under the page area, and the form is sized around both with
            ' equal margins left and right.
            pnlButton.Top = .Top + .Height
            Me.Width = .Left + .Width + .Left
            Me.Height = pnlButton.Top + pnlButton.Height + 20
        End With
        Me.Top = System.Windows.Forms.Screen.GetBounds(Me).Height / 2 - Me.Height / 2
        ScreenWidth = System.Windows.Forms.Screen.GetBounds(Me).Width
        ' When the form starts at a negative Left, it is centred within the screen-width span to
        ' the left of zero instead of on the area starting at zero.
        If Me.Left >= 0 Then
            Me.Left = ScreenWidth / 2 - Me.Width / 2
        Else
            Me.Left = 0 - ScreenWidth + (ScreenWidth / 2 - Me.Width / 2)
        End If

        'コントロールの初期化
        With cboSummaryLevel
            With .Items
                .Add("010 United States")
                .Add("020 Region")
                .Add("030 Division")
                .Add("040 State")
                .Add("050 State - County")
                .Add("060 State - County - County Subdivision")
                .Add("140 State - County - Census Tract")
                .Add("150 State - County - Census Tract - Block Group")
                .Add("380 Metropolitan Statistical Area/CMSA")
                .Add("381 Metropolitan Statistical Area/CMSA - State")
                .Add("382 Metropolitan Statistical Area/CMSA - State - Central City")
                .Add("383 Metropolitan Statistical Area/CMSA - State - County")
            End With
            ' Index 6 preselects "140 State - County - Census Tract".
            .SelectedIndex = 6
            .MaxDropDownItems = 20
        End With
        ComboBox_Width(cboSummaryLevel)
        Me.AcceptButton = btnNext

        Folder_File_List_Show() 'フォルダ内のファイル一覧を表示
    End Sub

    ''' <summary>
    ''' Searches States_Code for the abbreviation ignoring case and returns its index, or -1 when
    ''' none matches; State_List_Set uses the index as a slot in its flag array.
    ''' </summary>
    Private Function State_Pos_Get(ByVal State_abb As String) As Int16
        Dim i As Integer
        For i = 0 To States_Code.GetLength(0) - 1
            If UCase(States_Code(i).abb) = UCase(State_abb) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Rebuilds the table checklist from the files present for the current state, subgroup and
    ''' summary file. File names are read by position: characters 1–2 are the state abbreviation,
    ''' 3–5 are "geo" or a subgroup code, 6–7 the file number, so "ca00103.uf2" marks file 3 of
    ''' subgroup 001.
    ''' </summary>
    Private Sub Data_File_Check()
        Dim Data_Files As ArrayList = New ArrayList
        Dim Data_File As String
        ' Indexed by file number, so numbers 0 to 100 fit.
        Dim FileValid(100) As Boolean
        Dim i As Integer
        Dim State_abb As String
        Dim SubGroup As String

        Enable_Table.Clear()
        chklTable.Items.Clear()
        GetAllFiles(FolderBoxInput.FolderPath, "*.uf" & sfx, Data_Files, False, False)

        ' Combo items start with the two-letter abbreviation, so "CA:..." gives "CA", which is
        ' compared against the upper-cased file prefix.
        State_abb = Mid(cboStates.Text, 1, 2)
        SubGroup = Mid(cboSubGroup.Text, 1, 3)

        For Each Data_File In Data_Files
            If Mid(Data_File, 3, 3) <> "geo" Then  'geo fileは除外
                If State_abb = UCase(Mid(Data_File, 1, 2)) Then
                    ' Summary files 1 and 3 have no subgroups, so any data file of the state
                    ' counts; for 2 and 4 the subgroup code must match as well.
                    If sfx = 1 Or sfx = 3 Or SubGroup = Mid(Data_File, 3, 3) Then
                        FileValid(Val(Mid(Data_File, 6, 2))) = True '該当する州に存在するFile名の有効リストを作成
                    End If
                End If
            End If
        Next

        ' A table is offered only when it belongs to this summary file and its data file exists;
        ' its Table_Data index goes into Enable_Table at the same position as the new checklist
        ' item.
        For i = 0 To Table_Data_Num - 1
            With Table_Data(i)
                If .sfx = sfx And FileValid(.FTPfilenum) Then
                    chklTable.Items.Add(.Code & ":" & .Name)
                    Enable_Table.Add(i)
                End If
            End With
        Next
    End Sub

    Private Sub chklTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklTable.Click

    End Sub

    ''' <summary>
    ''' Changes only the check marks; Enable_Table is untouched, so the position mapping stays
    ''' valid.
    ''' </summary>
    Private Sub btnAllSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllSelect.Click
        Dim i As Integer
        With chklTable
            For i = 0 To .Items.Count - 1
                .SetItemChecked(i, True)
            Next
        End With
    End Sub

    Private Sub btnSelectClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectClear.Click
        Dim i As Integer
        With chklTable
            For i = 0 To .Items.Count - 1
                .SetItemChecked(i, False)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Advances the wizard one page, detecting the current page by which group box is visible; each
    ''' branch validates before switching, so a failed check leaves the user on the same page. On
    ''' the last page the relabelled button runs the extraction itself.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim S As String
        Dim i As Integer

        If gbDataFolder.Visible = True Then
            ' This check also sets sfx through sfx_Get, which every later page relies on.
            If Folder_File_SF_Check() = False Then Return
            'フォルダ選択からエリア選択へ
            gbDataFolder.Visible = False
            gbArea.Visible = True
            btnBack.Enabled = True

            'State リストの設定
            State_List_Set()
            'SubGroupリストの設定
            S = "データフォルダ:" & FolderBoxInput.FolderPath & vbCrLf
            S &= "データセット: Summary File" & sfx & vbCrLf
            txtAreaInfo.Text = S
            ' The subgroup list is emptied first so that returning here after changing the summary
            ' file does not keep stale entries.
            cboSubGroup.Items.Clear()
            Select Case sfx
                Case 1, 3
                    cboSubGroup.Enabled = False
                Case 2, 4
                    cboSubGroup.Enabled = True
                    SubGroup_List_Set()
            End Select
        ElseIf gbArea.Visible = True Then
            'エリア選択 から表選択へ
            If States_Get_Check() = False Then Return
            gbArea.Visible = False
            gbTable.Visible = True

            ' Must come after the state and subgroup selection, since it reads both combos.
            Data_File_Check() '有効なTable リストを作成

            'Table に表示する文字列の作成
            S = txtAreaInfo.Text
            S &= "取得地域:" & cboStates.Text & vbCrLf
            S &= "取得サマリーレベル:" & cboSummaryLevel.Text & vbCrLf
            If sfx = 2 Or sfx = 4 Then
                S &= "取得サブグループ:" & cboSubGroup.Text & vbCrLf
            End If
            txtTable.Text = S
        ElseIf gbTable.Visible = True Then
            '表選択からデータ抽出へ
            If chklTable.CheckedItems.Count = 0 Then
                MsgBox("変換する表が選択してありません。", MsgBoxStyle.Exclamation)
                Return
            End If
            gbTable.Visible = False
            gbOutput.Visible = True
            ' The caption change signals that the next press extracts; btnBack restores it.
            btnNext.Text = "抽出"

            'Table に表示する文字列の作成
            S = txtTable.Text & vbCrLf
            S &= "取得する表:" & vbCrLf
            For i = 0 To chklTable.CheckedItems.Count - 1
                S = S & chklTable.CheckedItems(i) & vbCrLf
            Next
            txtOutput.Text = S
        ElseIf gbOutput.Visible = True Then
            Cursor.Current = Cursors.WaitCursor
            ' SumLevel must be set before Get_GeoHeaderData, which filters by it; the geo data is
            ' reloaded on every extraction, so a level changed after going back takes effect.
            SumLevel = Mid(cboSummaryLevel.Text, 1, 3)
            Get_GeoHeaderData()
            ' With no header records at that level no data line could match, so nothing is
            ' written.
            If NumOf_Got_GeoHeader = 0 Then
                MsgBox("指定されたSummary Levelのデータが見つかりませんでした。", MsgBoxStyle.Exclamation)
                Return
            End If
            Convert_CSV()
        End If
    End Sub

    ''' <summary>
    ''' Steps back one page; leaving the output page restores the Next caption changed on entry.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If gbArea.Visible = True Then
            gbArea.Visible = False
            gbDataFolder.Visible = True
            btnBack.Enabled = False
        ElseIf gbTable.Visible = True Then
            gbTable.Visible = False
            gbArea.Visible = True
        ElseIf gbOutput.Visible = True Then
            gbOutput.Visible = False
            gbTable.Visible = True
            btnNext.Text = "次へ >>"
        End If
    End Sub

    ''' <summary>
    ''' Turns the checked tables into groups that share one data file and calls MainOperation once
    ''' per group, so each data file is read once and yields one output file.
    ''' </summary>
    Private Sub Convert_CSV()
        Dim Table_Get_List As ArrayList = New ArrayList
        Dim Table_File_Name As String
        Dim Group_List As ArrayList
        Dim i As Integer
        Dim Table_Get_Group As ArrayList = New ArrayList
        Table_File_Name = ""
        Group_List = New ArrayList
        Dim Group_File_Name As String
        Dim j As Integer
        Dim S As String

        ' CheckedIndices gives checklist positions, which Enable_Table translates into Table_Data
        ' indices.
        For i = 0 To chklTable.CheckedItems.Count - 1
            Table_Get_List.Add(Enable_Table.Item(chklTable.CheckedIndices(i)))
        Next

        '表をグルーピング
        For i = 0 To Table_Get_List.Count - 1
            ' The same list object is reused for each group; MainOperation is finished with it
            ' before it is cleared.
            Table_Get_Group.Clear()
            Table_Get_Group.Add(Table_Get_List.Item(i))
            For j = i + 1 To Table_Get_List.Count - 1
                If Table_Data(CInt(Table_Get_List.Item(i))).FTPfilenum = Table_Data(CInt(Table_Get_List.Item(j))).FTPfilenum Then
                    Table_Get_Group.Add(Table_Get_List.Item(j))
                    i = j 'While End if と一緒にしないこと！
                Else
                    i = j - 1
                    Exit For
                End If
            Next
            Group_File_Name = MainOperation(Table_Get_Group)
            ' An empty name means that group's workbook was not saved, so it is left out of the
            ' report and not opened.
            If Group_File_Name <> "" Then
                Table_File_Name = Table_File_Name & Group_File_Name & vbCrLf
                Group_List.Add(Group_File_Name)
            End If
        Next

        If Table_File_Name <> "" Then
            '変換終了メッセージ
            MsgBox("ファイルを変換しました。" & vbCrLf & "出力ファイル" & vbCrLf & Table_File_Name)
            If MsgBox("出力したファイルを開きますか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                '出力したファイルをを開く
                For Each S In Group_List
                    ' Opens each output file with the program associated with its extension.
                    Process.Start(S)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills Code and Area, the first two output columns, from a header record according to
    ''' SumLevel by joining the fixed-width code fields. For "140", codes ending in "00" lose those
    ''' two digits: state "06", county "001", tract "400100" give "06001400100", shortened to
    ''' "060014001". For "150" Area is not assigned and keeps the caller's empty string; for "382"
    ''' and "383" the area name goes into Code and Area stays empty.
    ''' </summary>
    Private Sub Get_Code_Area(ByRef Code As String, ByRef Area As String, ByRef GH As GeoHeaderData_Info)
        Select Case SumLevel
            Case "010" 'Code と Areaの設定
                Code = "US"
                Area = ""
            Case "020"
                Code = GH.Region
                Area = GH.Area_Name
            Case "030"
                Code = GH.Division
                Area = GH.Area_Name
            Case "040"
                Code = GH.State_FIPS
                Area = GH.Area_Name
            Case "050"
                Code = GH.State_FIPS & GH.County
                Area = GH.Area_Name
            Case "060"
                Code = GH.State_FIPS & GH.County & GH.County_Subdivision_FIPS
                Area = GH.Area_Name
            Case "140"
                Code = GH.State_FIPS & GH.County & GH.Census_Tract
                If Strings.Right(Code, 2) = "00" Then Code = Strings.Left(Code, Len(Code) - 2)
                Area = GH.Area_Name
            Case "150"
                Code = GH.State_FIPS & GH.County & GH.Census_Tract & GH.Block_Group
            Case "380"
                Code = GH.Metropolitan_Statistical_Area
                Area = GH.Area_Name
            Case "381"
                Code = GH.Metropolitan_Statistical_Area & GH.State_FIPS
                Area = GH.Area_Name
            Case "382"
                Code = GH.Metropolitan_Statistical_Area & GH.State_FIPS & GH.Area_Name 'Central City Name
                Area = "" 'Metropolitan Area
            Case "383"
                Code = GH.Metropolitan_Statistical_Area & GH.State_FIPS & GH.Area_Name
                Area = "" 'Metropolitan Area
        End Select
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' データを集めてCSV形式に変換する
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Function MainOperation(ByRef Table_Get_List As ArrayList) As String
        Dim Out_File_Name As String
        'OutLine,Output_File_Nameは、CSVのFile形成用だけの為、
        Dim OutLine As String
        Dim Input_File_Name As String
        Dim MyStreamWriter
        Dim Seperator As String
        Dim SeperatorTab As String
        Dim i As Int64              '汎用
        Dim j As Int64
        Dim fn As Int16             'FTP Filename
        Dim Table_Pos As Integer    'Table LoopのPosition
        Dim StartColNum As Integer
        Dim ITEM_Num_In_Table As Integer
        Dim OutFileHead As String

        Dim State_Code As String
        Dim MyStreamReader
        Dim LineData() As String
        Dim GeoHeader_Pos As Int64
        Dim ONE_LINE As String
        Dim out_Count As Int64
        Dim TotalBytes As Int64
        Dim newExcel As Object
        Dim WorkBooks As Object
        Dim WorkBook As Object
        Dim Sheets As Object
        Dim SheetOBJ As Object
        Dim SheetRangeObj As Object
        Dim ItemObj As Object
        ' Thirteen, the number of entries in Column_Item; the CSV title rows start with one fewer
        ' commas so the first table title lands in the fourteenth column.
        Const AscPos As Int32 = 13
        ' Rows 1 to 4 hold the header block, so data rows begin on row 5.
        Const ExcelStartRowPos As Integer = 5
        Dim Column_Item() As String = {"Code", "Area_Name", "Logical_Record_Number", "Pop_Density", "Population_Count", "Housing_Unit_Count", _
                         "Area", "Area(Land)", "Area(Water)", "Metropolitan_Statistical_Area", "Consolidated_Metropolitan_Statistical_Area", _
                         "Metropolitan_Area_Central_City_Indicator", "Primary_Metropolitan_Statistical_Area"}

        Seperator = ","
        SeperatorTab = ControlChars.Tab
        ' Tables in one group share a data file, so the first table's number names it.
        fn = Table_Data(CInt(Table_Get_List.Item(0))).FTPfilenum

        Select Case sfx
            Case 1, 3
                ' Builds the data file base name: state "CA:..." with file 3 gives "ca00003"; for
                ' summary files 2 and 4 the subgroup code goes in between and the number is padded
                ' to two digits, so subgroup "001" gives "ca00103".
                State_Code = LCase(Mid(Me.cboStates.Text, 1, 2)) & Strings.Right("00000" & fn, 5)
            Case 2, 4
                State_Code = LCase(Mid(Me.cboStates.Text, 1, 2)) & Mid(Me.cboSubGroup.Text, 1, 3) & Strings.Right("00000" & fn, 2)
        End Select

        '読込みファイル設定
        Input_File_Name = FolderBoxInput.FolderPath & "\" & State_Code & ".uf" & sfx
        MyStreamReader = New System.IO.StreamReader(Input_File_Name)

        Dim Info
        Info = New System.IO.FileInfo(Input_File_Name)
        '+++++++++++++++++++++++++++++++++++++++++++++
        ProgressLabel.SetInitialData("データファイル処理中", Info.Length)
        '+++++++++++++++++++++++++++++++++++++++++++++
        If rdbCSV.Checked = True Then
            'CSV 出力ファイル設定
            Out_File_Name = FolderBoxOutput.FolderPath & "\" & State_Code & "-uf" & sfx & ".csv"
            MyStreamWriter = New System.IO.StreamWriter(Out_File_Name)

            TotalBytes = 0

            OutFileHead = Join(Column_Item, ",") 'Out_File_Headの初期化

            ' Twelve commas give thirteen empty cells above the header columns.
            OutLine = Strings.StrDup(AscPos - 1, Seperator)
            Dim OutLine4 As String '表の項目名称(上段)
            OutLine4 = OutLine
            Dim OutLine5 As String
            OutLine5 = OutLine

            ' Builds four header rows: table code and name, then universe, each followed by
            ' Item_num−1 commas so the next table starts above its own first item; then item
            ' codes; then column and item names. A table with 3 items adds its title plus two
            ' empty cells.
            For Each Table_Pos In Table_Get_List
                With Table_Data(Table_Pos)
                    OutLine = OutLine & Seperator & .Code & ":" & .Name & Strings.StrDup(.Item_num - 1, Seperator)
                    OutLine4 = OutLine4 & Seperator & .Universe & Strings.StrDup(.Item_num - 1, Seperator)
                    For j = 0 To .Item_num - 1
                        OutFileHead = OutFileHead & Seperator & Item_Data(j + .Item_Name_Start_Pos).Name
                        OutLine5 = OutLine5 & Seperator & Item_Data(j + .Item_Name_Start_Pos).Code
                    Next
                End With
            Next
            MyStreamWriter.WriteLine(OutLine)
            MyStreamWriter.WriteLine(OutLine4)
            MyStreamWriter.WriteLine(OutLine5)
            MyStreamWriter.WriteLine(OutFileHead) 'Type1 出力ファイル構成で Head 出力

            'Table作成へ
            j = 1
            Do
                ONE_LINE = MyStreamReader.Readline
                ' Adds two per line for the line break, approximating the amount read for the
                ' progress bar.
                TotalBytes = TotalBytes + Len(ONE_LINE) + 2
                LineData = Split(ONE_LINE, ",", -1)
                ' Val turns the record number text into an index; GeoHeader_Got has slots for
                ' numbers up to the geo file's line count.
                GeoHeader_Pos = GeoHeader_Got(Val(LineData(4)))

                If GeoHeader_Pos <> -1 Then
                    '行の先頭にはSummary Levelに応じたコード、Titleを挿入
                    Dim Code As String = ""
                    Dim Area As String = ""
                    Get_Code_Area(Code, Area, GeoHeader(GeoHeader_Pos))
                    With GeoHeader(GeoHeader_Pos)
                        OutLine = Code & Seperator & Area & Seperator & .Logical_Record_Number & Seperator _
                        & .Pop_Density & Seperator & .Population_Count & Seperator
                        OutLine = OutLine & .Housing_Unit_Count & Seperator & .Area & Seperator & .Area_Land & Seperator _
                        & .Area_Water & Seperator & .Metropolitan_Statistical_Area & Seperator
                        OutLine = OutLine & .Consolidated_Metropolitan_Statistical_Area & Seperator _
                        & .Metropolitan_Area_Central_City_Indicator & Seperator _
                        & .Primary_Metropolitan_Statistical_Area

                        For Each Table_Pos In Table_Get_List
                            With Table_Data(Table_Pos)
                                ' A table's values start at field 5 plus its File_Start_Pos; with
                                ' File_Start_Pos 10 and 3 items, fields 15, 16 and 17 are copied.
                                For i = 0 To .Item_num - 1
                                    OutLine = OutLine & Seperator & LineData(5 + i + .File_Start_Pos)
                                Next
                            End With
                        Next
                        MyStreamWriter.WriteLine(OutLine)
                    End With
                End If

                ' The progress display is refreshed only every 1000 lines.
                If j Mod 1000 = 0 Then
                    '+++++++++++++++++++++++++++++++++++++++++++++
                    ProgressLabel.Value = CInt(TotalBytes)
                    '+++++++++++++++++++++++++++++++++++++++++++++
                End If
                j = j + 1
            Loop While MyStreamReader.EndOfStream = False
            MyStreamWriter.close()
        Else
            '-------------------------------------------------------------------
            'USのデータは、行の最後にEndStrが付かない為、CRLFは削除した。
            'XLSの項目名設定について
            'GETItemの項目順に抽出して、Excel用の項目名を設定して行く
            '-------------------------------------------------------------------
            'XLS 出力ファイル設定
            Out_File_Name = FolderBoxOutput.FolderPath & "\" & State_Code & "-uf" & sfx & ".xls"
            ' Drives Excel through late-bound COM; the objects obtained are handed to MRComObject
            ' once used, and the workbook is closed and Excel quit at the end.
            newExcel = CreateObject("Excel.Application")
            WorkBooks = newExcel.Workbooks
            WorkBook = WorkBooks.Add
            Sheets = WorkBook.Worksheets
            SheetOBJ = Sheets.item(1)
            SheetRangeObj = SheetOBJ.Cells
            '数値項目がStringで書込まれると数値処理に適さないので、数値をString＋
            'セルの書式を指定しておく必要がある。
            'Data－>Posivion先頭（1～4）Column　をStringに設定したい為、
            ItemObj = SheetOBJ.Range("1:4")
            ItemObj.NumberFormat = "@" '都道府県/市区町村/行番号/人口密度
            MRComObject(ItemObj)
            ItemObj = SheetOBJ.Range("A:C")
            ItemObj.NumberFormat = "@" '都道府県/市区町村/行番号/人口密度
            MRComObject(ItemObj)
            ItemObj = SheetOBJ.Range("J:M")
            ItemObj.NumberFormat = "@" '都道府県/市区町村/行番号/人口密度
            MRComObject(ItemObj)

            '+++++++++++++++++++++++++++++++++++++++++++++
            '最初にItem数がどれだけあるのかを計算して
            'OutputWorkSheetのItem部sizeを決定
            For Each Table_Pos In Table_Get_List
                With Table_Data(Table_Pos)
                    ITEM_Num_In_Table = ITEM_Num_In_Table + .Item_num
                End With
            Next
            ' Converts the column count N into a column letter: one letter up to 26, else two;
            ' N=30 gives 29\26=1 → "A" and 29 Mod 26=3 → "D", so "AD". Only one- or two-letter
            ' names are produced.
            If (Column_Item.GetLength(0) + ITEM_Num_In_Table) <= 26 Then
                OutFileHead = Chr(65 + Column_Item.GetLength(0) + ITEM_Num_In_Table - 1)
            Else
                OutFileHead = Chr(65 + ((Column_Item.GetLength(0) + ITEM_Num_In_Table - 1) \ 26) - 1) & Chr(65 + ((Column_Item.GetLength(0) + ITEM_Num_In_Table - 1) Mod 26))
            End If
            Dim newArray(,) As String
            ' Four header rows by all columns, filled in memory and written in one Range
            ' assignment.
            ReDim newArray(3, Column_Item.GetLength(0) + ITEM_Num_In_Table - 1) 'Excel SheetのWriteの為の２次元配列
            For j = 0 To Column_Item.GetLength(0) - 1
                newArray(3, j) = Column_Item(j) '全項目の第四行目に表構成とは別にGeoHeaderの前に位置するColumnの項目名を設定
            Next
            StartColNum = Column_Item.GetLength(0)
            ' Row 1 table title and row 2 universe go in the table's first column only; rows 3 and
            ' 4 get an item code and name in every item column.
            For Each Table_Pos In Table_Get_List
                With Table_Data(Table_Pos)
                    newArray(0, StartColNum) = .Code & ":" & .Name '第一行目
                    newArray(1, StartColNum) = .Universe '第二行目
                    For j = 0 To .Item_num - 1 '第三行目：Item_Code,Area_Name部分
                        newArray(2, StartColNum) = Item_Data(j + .Item_Name_Start_Pos).Code
                        newArray(3, StartColNum) = Item_Data(j + .Item_Name_Start_Pos).Name
                        StartColNum = StartColNum + 1
                    Next
                End With
            Next

            '.Worksheets(1).Cells.Item......で参照すると遅い為、RangeをObject変数に入れて、Range部のOjbectをセルに入力する。
            ItemObj = SheetOBJ.Range("A1:" & OutFileHead & "4")
            ItemObj.value = newArray
            MRComObject(ItemObj)
            '+++++++++++++++++++++++++++++++

            Dim RowArray(,)
            ' One-row buffer reused for every data row and written to a single-row range.
            ReDim RowArray(0, Column_Item.GetLength(0) + ITEM_Num_In_Table - 1)
            '出力ファイル用 Output ファイル Open  open,read,write,closeは最低時間で
            out_Count = 0
            j = 0

            Dim ExcelSheetRow As Integer = ExcelStartRowPos
            Do
                ONE_LINE = MyStreamReader.Readline
                ' Same progress estimate as the CSV branch, kept in out_Count.
                out_Count = out_Count + Len(ONE_LINE) + 2

                LineData = Split(ONE_LINE, ",", -1)
                GeoHeader_Pos = GeoHeader_Got(Val(LineData(4)))
                If GeoHeader_Pos <> -1 Then
                    '行の先頭にはSummary Levelに応じたコード、Titleを挿入
                    Dim Code As String = ""
                    Dim Area As String = ""
                    Get_Code_Area(Code, Area, GeoHeader(GeoHeader_Pos))
                    With GeoHeader(GeoHeader_Pos)
                        RowArray(0, 0) = Code
                        RowArray(0, 1) = Area
                        RowArray(0, 2) = .Logical_Record_Number
                        RowArray(0, 3) = .Pop_Density
                        RowArray(0, 4) = .Population_Count
                        RowArray(0, 5) = .Housing_Unit_Count
                        RowArray(0, 6) = .Area
                        RowArray(0, 7) = .Area_Land
                        RowArray(0, 8) = .Area_Water
                        RowArray(0, 9) = .Metropolitan_Statistical_Area
                        RowArray(0, 10) = .Consolidated_Metropolitan_Statistical_Area
                        RowArray(0, 11) = .Metropolitan_Area_Central_City_Indicator
                        RowArray(0, 12) = .Primary_Metropolitan_Statistical_Area
                        ' Resets the column cursor, which the header build left at the last
                        ' column.
                        StartColNum = Column_Item.GetLength(0)
                        For Each Table_Pos In Table_Get_List
                            With Table_Data(Table_Pos)
                                For i = 0 To .Item_num - 1
                                    RowArray(0, StartColNum) = LineData(5 + i + .File_Start_Pos)
                                    StartColNum = StartColNum + 1
                                Next
                            End With
                        Next
                        ' Each matching record goes to the next sheet row from row 5 on, so
                        ' skipped lines leave no gaps.
                        ItemObj = SheetOBJ.Range("A" & ExcelSheetRow & ":" & OutFileHead & ExcelSheetRow)
                        ItemObj.value = RowArray
                        MRComObject(ItemObj)
                        ExcelSheetRow = ExcelSheetRow + 1

                    End With
                End If

                If j Mod 1000 = 0 Then
                    ProgressLabel.Value = CInt(out_Count)
                End If
                j = j + 1
            Loop While MyStreamReader.EndOfStream = False

            Try
                ' Older Excel versions save with the path alone; newer ones are also given an
                ' explicit file format number.
                If Val(newExcel.version) < 12 Then
                    WorkBook.SaveAs(Out_File_Name)
                Else
                    Dim newFileFormatNum As Integer = 56
                    WorkBook.SaveAs(Out_File_Name, newFileFormatNum)
                End If
            Catch
                ' A failed save blanks the returned name, so Convert_CSV neither lists nor opens
                ' it; Excel is still closed below.
                MsgBox(Out_File_Name & "は保存されませんでした。", MsgBoxStyle.Exclamation)
                Out_File_Name = ""
            End Try

            MRComObject(SheetRangeObj)
            MRComObject(SheetOBJ)
            MRComObject(Sheets)
            ' False closes without prompting to save.
            WorkBook.Close(False)
            MRComObject(WorkBook)
            MRComObject(WorkBooks)
            newExcel.quit()
            MRComObject(newExcel)
        End If
        ' Both output branches end here, closing the input file and hiding the progress display.
        MyStreamReader.close()
        ProgressLabel.Visible = False
        Return Out_File_Name
    End Function
    '++++++++++++++++++++++++++++++++++++++++++
    'SummaryLevel が必要とするGeoHeaderInfoを
    'GeoHeader()にストアー
    '++++++++++++++++++++++++++++++++++++++++++
    Private Sub Get_GeoHeaderData()
        Dim Input_File_Name As String
        Dim GH As GeoHeaderData_Info
        Dim MyStreamReader
        Dim LineStr As String
        Dim InfoGeoHeader
        Dim i As Integer
        Dim j As Integer
        Dim ReadBytes As Int64

        ' ReDim without Preserve discards records from any previous extraction.
        NumOf_Got_GeoHeader = 0
        ReDim GeoHeader(1000)

        Input_File_Name = FolderBoxInput.FolderPath & "\" & LCase(Mid(cboStates.Text, 1, 2)) & "geo.uf" & sfx
        ' Read as ISO-8859-1 so each byte is one character and the fixed column positions stay
        ' aligned.
        MyStreamReader = New System.IO.StreamReader(Input_File_Name, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        InfoGeoHeader = New System.IO.FileInfo(Input_File_Name)
        '+++++++++++++++++++++++++++++++++++++++++++++
        ProgressLabel.SetInitialData("GeoHeaderファイル読み込み中", InfoGeoHeader.Length)
        '+++++++++++++++++++++++++++++++++++++++++++++
        i = 0
        ReadBytes = 0
        Do
            GH = New GeoHeaderData_Info
            LineStr = MyStreamReader.ReadLine
            ReadBytes = ReadBytes + Len(LineStr) + 2
            If Mid(LineStr, 12, 2) = "00" Then 'UsGeoHeader FileのHeader以外
                GH.Summary_Level = Mid(LineStr, 9, 3)
                ' Only this level is parsed further; every other line costs just the summary-level
                ' check.
                If GH.Summary_Level = SumLevel Then
                    GH.Logical_Record_Number = Mid(LineStr, 19, 7)
                    GH.Region = Mid(LineStr, 26, 1)
                    GH.Division = Mid(LineStr, 27, 1)
                    GH.State_FIPS = Mid(LineStr, 30, 2)
                    GH.County = Mid(LineStr, 32, 3)
                    GH.County_Subdivision_FIPS = Mid(LineStr, 37, 5)
                    GH.Census_Tract = Mid(LineStr, 56, 6)
                    GH.Block_Group = Mid(LineStr, 62, 1)
                    GH.Metropolitan_Statistical_Area = Mid(LineStr, 107, 4)
                    GH.Consolidated_Metropolitan_Statistical_Area = Mid(LineStr, 111, 4)
                    GH.Metropolitan_Area_Central_City_Indicator = Mid(LineStr, 115, 1)
                    GH.Primary_Metropolitan_Statistical_Area = Mid(LineStr, 116, 4)
                    ' Land and water figures are scaled down by 1,000,000 before storing.
                    GH.Area_Land = Val(Mid(LineStr, 173, 14)) / 1000000
                    GH.Area_Water = Val(Mid(LineStr, 187, 14)) / 1000000
                    GH.Area_Name = Trim(Mid(LineStr, 201, 90))
                    GH.Population_Count = Val(Mid(LineStr, 293, 9))
                    GH.Housing_Unit_Count = Val(Mid(LineStr, 302, 9))
                    ' Grows the array 1000 slots at a time when full, avoiding a resize per
                    ' record.
                    If UBound(GeoHeader) < NumOf_Got_GeoHeader Then
                        ReDim Preserve GeoHeader(NumOf_Got_GeoHeader + 1000)
                    End If
                    GeoHeader(NumOf_Got_GeoHeader) = GH
                    NumOf_Got_GeoHeader = NumOf_Got_GeoHeader + 1
                End If
            End If
            i = i + 1
            If (i Mod 1000) = 0 Then
                '+++++++++++++++++++++++++++++++++++++++++++++
                ProgressLabel.Value = CInt(ReadBytes)
                '+++++++++++++++++++++++++++++++++++++++++++++
            End If
        Loop While MyStreamReader.EndOfStream = False
        MyStreamReader.Close()
        ' Sized to the line count i, so record numbers up to i get a slot, each starting at -1
        ' meaning "not at this level".
        ReDim GeoHeader_Got(i)
        For j = 0 To i
            GeoHeader_Got(j) = -1
        Next
        For j = 0 To NumOf_Got_GeoHeader - 1
            ' Each kept record registers its GeoHeader position under its logical record number.
            GeoHeader_Got(Val(GeoHeader(j).Logical_Record_Number)) = j
            With GeoHeader(j)
                ' Density is population over total area, rounded into an Integer: 5000 people over
                ' an area of 2.5 give 2000.
                .Area = .Area_Water + .Area_Land
                .Pop_Density = .Population_Count / .Area
            End With
        Next
        ProgressLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Area page check: a state must be selected before the table page opens.
    ''' </summary>
    Private Function States_Get_Check() As Boolean
        If cboStates.SelectedIndex = -1 Then
            MsgBox("取得する州が選択してありません。", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Lists the states that have a geo file for the current summary file, in States_Code order,
    ''' and selects the first.
    ''' </summary>
    Private Sub State_List_Set()
        Dim Data_Files As ArrayList = New ArrayList
        Dim Data_File As String
        Dim i, StatePos As Integer
        ' One flag per States_Code slot, 0 to 56.
        Dim StatesValid(56) As Boolean

        GetAllFiles(FolderBoxInput.FolderPath, "*.uf" & CStr(sfx), Data_Files, False, False)
        For Each Data_File In Data_Files
            If Mid(Data_File, 3, 3) = "geo" Then
                StatePos = State_Pos_Get(Mid(Data_File, 1, 2))
                StatesValid(StatePos) = True
            End If
        Next

        'state_Listの作成
        cboStates.Items.Clear()
        For i = 0 To StatesValid.Length - 1
            If StatesValid(i) = True Then
                cboStates.Items.Add(States_Code(i).abb & ":" & States_Code(i).Name)
            End If
        Next
        cboStates.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists the subgroups whose data files exist for summary file 2 or 4. Characters 3–5 of each
    ''' file name give the subgroup number; geo files give 0 and are dropped by the range check.
    ''' </summary>
    Private Sub SubGroup_List_Set()
        Dim Data_Files As ArrayList = New ArrayList
        Dim Data_File As String
        Dim i, Sno As Integer
        Dim SubGroupValid(700) As Boolean

        GetAllFiles(FolderBoxInput.FolderPath, "*.uf" & CStr(sfx), Data_Files, False, False)
        For Each Data_File In Data_Files
            Sno = Val(Mid(Data_File, 3, 3))
            If Sno > 0 And Sno < 700 Then
                SubGroupValid(Sno) = True
            End If
        Next
        Select Case sfx
            Case 2
                ' Entries follow SF2_SubGroup or SF4_SubGroup order, not file order.
                For i = 0 To SF2_SubGroup.Length - 1
                    If SubGroupValid(Val(SF2_SubGroup(i).Code)) Then
                        With SF2_SubGroup(i)
                            If SubGroupValid(Val(.Code)) Then
                                cboSubGroup.Items.Add(.Code & ":" & .Name)
                            End If
                        End With
                    End If
                Next
            Case 4
                For i = 0 To SF4_SubGroup.Length - 1
                    With SF4_SubGroup(i)
                        If SubGroupValid(Val(.Code)) Then
                            cboSubGroup.Items.Add(.Code & ":" & .Name)
                        End If
                    End With
                Next
        End Select
        cboSubGroup.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shows the names of all files matching *.uf? in the input folder, one per line.
    ''' </summary>
    Private Sub Folder_File_List_Show()
        Dim Data_Files As ArrayList = New ArrayList
        GetAllFiles(FolderBoxInput.FolderPath, "*.uf?", Data_Files, False, False)
        Dim Data_File As String
        Dim ListStr As String = ""
        For Each Data_File In Data_Files
            ListStr = ListStr & Data_File & vbCrLf
        Next
        txtFoldeFile.Text = ListStr
    End Sub

    ''' <summary>
    ''' Sets sfx from the checked summary-file button; if none is checked, sfx keeps its previous
    ''' value.
    ''' </summary>
    Private Sub sfx_Get()
        If rdbSF1.Checked = True Then
            sfx = 1
        ElseIf rdbSF2.Checked = True Then
            sfx = 2
        ElseIf rdbSF3.Checked = True Then
            sfx = 3
        ElseIf rdbSF4.Checked = True Then
            sfx = 4
        End If
    End Sub

    ''' <summary>
    ''' First-page check: the folder must contain at least one data file and one geo file whose last
    ''' name character equals sfx. Calls sfx_Get first, so this is where sfx is fixed for later
    ''' pages.
    ''' </summary>
    Private Function Folder_File_SF_Check() As Boolean
        Dim Data_Files As ArrayList = New ArrayList
        Dim Data_File As String
        Dim HavingData As Boolean = False
        Dim HavingGeo As Boolean = False

        GetAllFiles(FolderBoxInput.FolderPath, "*.uf?", Data_Files, False, False)
        sfx_Get()
        For Each Data_File In Data_Files
            If Val(Strings.Right(Data_File, 1)) = sfx Then
                If Mid(Data_File, 3, 3) = "geo" Then
                    HavingGeo = True
                Else
                    HavingData = True
                End If
            End If
        Next
        If HavingData = False Then
            MsgBox("Summary File" & sfx & "のファイルが見つかりません。", MsgBoxStyle.Exclamation)
            Return False
        End If
        If HavingGeo = False Then
            MsgBox("Summary File" & sfx & "のGeo Headerファイルが見つかりません。", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub btnEND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEND.Click
        Me.Close()
    End Sub

    Private Sub chklTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklTable.SelectedIndexChanged
        Dim Table_Pos As Integer
        Dim Message As String = ""
        Dim i As Integer

        ' Clearing the list on Next fires this with no item selected.
        If chklTable.SelectedIndex = -1 Then Exit Sub
        ' Enable_Table maps the checklist position to the table definition.
        Table_Pos = CInt(Enable_Table.Item(chklTable.SelectedIndex))
        With Table_Data(Table_Pos)
            Message = .Code & ":" & .Name & vbCrLf
            Message = Message & "Summry File:" & .sfx & vbCrLf
            Message = Message & "ファイル番号:" & .FTPfilenum & vbCrLf
            Message = Message & "母集団:" & .Universe & vbCrLf
            Message = Message & "項目数:" & .Item_num & vbCrLf
            Message = Message & vbCrLf

            ' Items are numbered from 1 for display.
            For i = 0 To .Item_num - 1
                Message = Message & i + 1 & ":" & Item_Data(i + .Item_Name_Start_Pos).Name & vbCrLf
            Next
        End With
        txtTableDetail.Text = Message
    End Sub

    ''' <summary>
    ''' Opens the census web page in the default browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.census.gov/main/www/cen2000.html")
    End Sub

    Private Sub cboSummaryLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSummaryLevel.SelectedIndexChanged

    End Sub

    Private Sub rdbSF2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSF2.CheckedChanged

    End Sub

    ''' <summary>
    ''' A new input folder refreshes the file list and the table list, and the output folder is set
    ''' to follow it.
    ''' </summary>
    Private Sub FolderBoxInput_FolderChanged(ByVal FolderPath As String) Handles FolderBoxInput.FolderChanged
        Folder_File_List_Show() 'フォルダ内のファイル一覧を表示
        Data_File_Check() '有効なTable リストを作成
        FolderBoxOutput.FolderPath = FolderBoxInput.FolderPath
    End Sub
End Class
