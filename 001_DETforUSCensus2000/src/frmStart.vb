' Sets up the program's start window: its buttons open the summary-file extraction, search and
' CTPP dialogs, the PDF manual and a web page. On load it puts the version in the title and fills
' shared lookup arrays from four CSV files: table and item titles, state codes, and SF2 and SF4
' subgroup titles. The arrays are filled in the Load handler, before any button can be clicked, so
' they are ready when a dialog opens.
Option Explicit On
Imports System.IO

Public Class frmStart
    '終了ボタン
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    '合衆国センサス・サマリー・ファイル（SF）データの抽出ボタン
    Private Sub btnSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummary.Click
        '合衆国センサスデータ抽出フォームを開く
        Dim USCensus_Form As New frmUSCensus

        ' Passing Me makes this form the dialog's owner; the search and CTPP dialogs below are
        ' shown without an owner.
        USCensus_Form.ShowDialog(Me)
    End Sub

    'サマリーファイル用  項目、カテゴリ、地域検索ボタン
    Private Sub btnSummarySearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummarySearch.Click
        'サマリーデータ用項目、カテゴリ、地域等検索フォームを開く
        Dim DataSearch_Form As New frmDataSearch

        DataSearch_Form.ShowDialog()
    End Sub

    '合衆国CTPPファイルの内容を見る
    Private Sub btnCTPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCTPP.Click
        'ＣＴＰＰデータ用項目検索フォームを開く
        Dim CTPP_Form As New frmCTPP

        CTPP_Form.ShowDialog()
    End Sub

    '作者のＨＰへジャンプする
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        ' Starting a URL hands it to the system's default browser.
        System.Diagnostics.Process.Start("http://homepage.example/~author/")
    End Sub

    'フォームが立ち上がると行われる処理
    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームのタイトルにバージョン情報を付ける
        Me.Text = "合衆国センサス2000データ抽出ツール Version" & My.Application.Info.Version.ToString
        '各種属性タイトル等を取得
        SF_Data_Title_Get()
    End Sub

    '操作マニュアルを見る処理
    Private Sub btnReadMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadMe.Click
        ' The manual is expected in the same folder as the executable.
        System.Diagnostics.Process.Start(Application.StartupPath & "\DET_for_USCensus2000.pdf")
    End Sub

    '合衆国センサスSFデータの各属性等データの取得  
    Private Sub SF_Data_Title_Get()
        '各データ情報（表番号、名称、項目数など）～項目名称、コードはそれぞれの表の中
        'それぞれ属性資料から読み取るため、州センサスデータからは取得せず、テーブルも表数も異なるので合わせる必要もある。
        ReDim Table_Data(1200)
        ' These are fixed capacities: 1201 tables and 26201 items. A CSV with more rows than that
        ' fails with an index error.
        ReDim Item_Data(26200)
        Dim a As Short
        Dim j As Integer
        Dim Array_Data As New ArrayList
        Dim str1 As String
        Dim SR As Object
        Dim SR1, SR2 As StreamReader
        Dim SF2TitlePath, SF4TitlePath As String
        Dim TitlePath As String = Application.StartupPath
        Dim Title1File As String = Application.StartupPath & "\2000_sf1-4_data_title.csv"
        Dim StaFile As String = Application.StartupPath & "\states.csv"
        SF2TitlePath = Application.StartupPath & "\sf2_subgroup.csv"
        SF4TitlePath = Application.StartupPath & "\sf4_subgroup.csv"

        'タイトル等のcsv格納ファイルがユーザーコンピュータになければ下の処理を行う
        If Not File.Exists(Title1File) Then
            ' The fallback folder is used only when the title CSV is missing beside the
            ' executable, and all four paths switch to it together.
            TitlePath = "e:\データ\USCensus\データタイトル"
            Title1File = TitlePath & "\2000_sf1-4_data_title.csv"
            StaFile = TitlePath & "\states.csv"
            SF2TitlePath = TitlePath & "\sf2_subgroup.csv"
            SF4TitlePath = TitlePath & "\sf4_subgroup.csv"
        End If

        '2000年センサスSF用
        SR = New IO.StreamReader(Title1File, System.Text.Encoding.GetEncoding("Shift-JIS"))
        ' The first line is read and discarded as a header, and the second line becomes the first
        ' data row.
        str1 = SR.ReadLine()
        str1 = SR.ReadLine()
        Item_Data_Num = 0
        Table_Data_Num = 0
        Dim sfx_No As Short
        Dim Start_Pos As Integer
        Do Until IsNothing(str1)
            Array_Data = String_Cut(str1, ",")
            ' Blank file-number or FTP-number cells keep the previous row's value. A new FTP
            ' number resets Start_Pos to 0, so positions count items within one FTP file.
            If Array_Data(0) <> "" Then
                sfx_No = CShort(Val(Array_Data(0)))
            End If
            If Array_Data(1) <> "" Then
                a = CShort(Val(Array_Data(1)))
                Start_Pos = 0
            End If
            If Array_Data(2) <> "" Then
                'データ名称（P1、H11Cなど）配列開始
                With Table_Data(Table_Data_Num)
                    .sfx = sfx_No
                    .FTPfilenum = a
                    .Code = Array_Data(2)
                    .Name = Array_Data(3)
                    .Universe = Array_Data(4)
                    .Item_num = 1
                    ' Example: if table P1 opens FTP file 3 with two item rows, Start_Pos ends at
                    ' 2, so the next table P2 gets File_Start_Pos 2.
                    .File_Start_Pos = Start_Pos
                    .Item_Name_Start_Pos = Item_Data_Num
                    Table_Data_Num = Table_Data_Num + 1
                End With
            Else
                'データ名称（P1、H11Cなど）配列に続く場合
                With Table_Data(Table_Data_Num - 1)
                    .Item_num = .Item_num + 1
                End With
            End If

            '（P1、H11Cなど）配列
            With Item_Data(Item_Data_Num)
                .Code = Array_Data(5)
                .Name = Array_Data(6)
                Start_Pos = Start_Pos + 1
                Item_Data_Num = Item_Data_Num + 1
            End With
            str1 = SR.ReadLine()
        Loop
        SR.Close()
        'SF1-4用州コードを定義する
        j = 0
        SR2 = File.OpenText(StaFile)
        ' This loop reads before testing EndOfStream, so no header is skipped and the file must
        ' have at least one line.
        Do
            str1 = SR2.ReadLine()
            Array_Data = String_Cut(str1, ",")
            With States_Code(j)
                .abb = Array_Data(0)
                .Name = Array_Data(1)
                .Code = Array_Data(2)
            End With
            j = j + 1
        Loop Until SR2.EndOfStream = True
        SR2.Close()
        '合衆国センサス・サマリー・ファイル2（SF2）用属性タイトル取得
        ReDim SF2_SubGroup(249)
        SR1 = File.OpenText(SF2TitlePath)
        j = 0
        Do
            str1 = SR1.ReadLine()
            Array_Data = String_Cut(str1, ",")
            ' The first row must carry a category, because an inherited one would read index -1.
            If Array_Data(0) = "" Then
                'データカテゴリ名が空白である時は前の行のカテゴリ名を使う
                Array_Data(0) = SF2_SubGroup(j - 1).Category
            End If
            With SF2_SubGroup(j)
                .Category = Array_Data(0)
                .Code = Array_Data(1)
                .Name = Array_Data(2)
                j = j + 1
            End With
        Loop Until SR1.EndOfStream = True
        SR1.Close()
        '合衆国センサス・サマリー・ファイル4（SF4）用属性タイトル取得
        ReDim SF4_SubGroup(335)
        SR1 = File.OpenText(SF4TitlePath)
        j = 0
        Do
            str1 = SR1.ReadLine()
            Array_Data = String_Cut(str1, ",")
            If Array_Data(0) = "" Then
                'データカテゴリ名が空白である時は前の行のカテゴリ名を使う
                Array_Data(0) = SF4_SubGroup(j - 1).Category
            End If
            With SF4_SubGroup(j)
                .Category = Array_Data(0)
                .Code = Array_Data(1)
                .Name = Array_Data(2)
                j = j + 1
            End With
        Loop Until SR1.EndOfStream = True
        SR1.Close()
    End Sub

End Class
