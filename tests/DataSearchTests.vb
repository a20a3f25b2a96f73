' Tests the table search window and its download path. Titles reads the third column of the result
' list. SelectTable matches rows to Table_Data by index, so both depend on the list holding one
' row per entry in order, as it does when no search has been run. The download test builds a local
' copy of the server's folder layout and points the download URL setting at it. A callback answers
' each download dialog, and the test finally checks that the wizard finds the extracted state
' files.
Imports System.IO.Compression

Public Class DataSearchTests
    Private Shared ReadOnly Sample As String = Path.Combine(Application.StartupPath, "data", "sf")

    Private Shared Function Titles(ByVal Search As frmDataSearch) As String()
        Return Search.lstData.Items.Cast(Of ListViewItem).Select(Function(Row) Row.SubItems(2).Text).ToArray
    End Function

    Private Shared Sub SelectTable(ByVal Search As frmDataSearch, ByVal sfx As Integer, ByVal Code As String)
        For Each Row As ListViewItem In Search.lstData.Items
            Dim Table As Table_Data_Info = Table_Data(Row.Index)
            ' Row.Index is used to reach Table_Data, so this only matches while the list is
            ' unfiltered.
            If Table.sfx = sfx And Table.Code = Code Then Row.Selected = True
        Next
    End Sub

    <Fact>
    Public Sub SearchListsFindsAndShowsTables()
        Ui.Start()
        Dim Search As New frmDataSearch
        Search.Show()
        ' Before any search, the list holds every table.
        Assert.Equal(Table_Data_Num, Search.lstData.Items.Count)

        ' "median" is in a table title and "renter" in item names; either word is enough.
        Search.txtSearch.Text = "median renter"
        Search.rdbSearchShow.Checked = True
        Search.btnSearch.PerformClick()
        Assert.Equal({"TENURE", "TENURE", "MEDIAN HOUSEHOLD INCOME IN 1999 (DOLLARS)", "TENURE"}, Titles(Search))

        Search.lstData.Items(2).Selected = True
        ' The third result is P53 from Summary File 3, file number 6; its detail text starts with
        ' the code and title and ends with its item lines.
        Assert.StartsWith("P53:MEDIAN HOUSEHOLD INCOME IN 1999 (DOLLARS)" & vbCrLf & "Summry File:3" & vbCrLf & "ファイル番号:6", Search.txtTableDetail.Text)
        Assert.EndsWith("1:Median household income in 1999" & vbCrLf, Search.txtTableDetail.Text)

        Search.lstData.SelectedItems.Clear()
        Using Answer As New Answers()
            Search.btnDownload.PerformClick()
            ' With nothing selected, the download button only shows this message.
            Assert.Equal({"データを選択してください。"}, Answer.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub DownloadFetchesAndExtractsTheStateFiles()
        Ui.Start()
        ' A copy of the server's layout: Summary_File_1/Delaware/<name>_uf1.zip, without file 37.
        Dim Server As String = Ui.NewFolder()
        Dim StateFolder As String = Directory.CreateDirectory(Path.Combine(Server, "Summary_File_1", "Delaware")).FullName
        For Each Name As String In {"de00001", "degeo"}
            Using Zip As ZipArchive = ZipFile.Open(Path.Combine(StateFolder, Name & "_uf1.zip"), ZipArchiveMode.Create)
                Zip.CreateEntryFromFile(Path.Combine(Sample, Name & ".uf1"), Name & ".uf1")
            End Using
        Next
        ' AbsoluteUri turns the folder into a file URL that ends in a slash, so the paths the form
        ' concatenates resolve inside it.
        DET_for_USCensus2000.My.MySettings.Default("SF_DownloadURL") = New Uri(Server & "/").AbsoluteUri
        Dim Saved As String = Ui.NewFolder()
        Dim StayedOpen As New List(Of Boolean)
        ' Runs on each frmDownloadSF once it is modal. It picks Delaware, points the form at
        ' Saved, downloads, records whether the dialog is still visible, then closes it.
        Dim Download As Action(Of Form) = Sub(Dialog)
                                              Dim Dlg As frmDownloadSF = CType(Dialog, frmDownloadSF)
                                              Dlg.cboStates.SelectedIndex = Dlg.cboStates.FindString("DE:")
                                              Dlg.FolderBoxSave.FolderPath = Saved
                                              Dlg.btnDownload.PerformClick()
                                              StayedOpen.Add(Dlg.Visible)
                                              Dlg.Close()
                                          End Sub

        Dim Search As New frmDataSearch
        Search.Show()
        ' The replies match, in order, the first download dialog, its message box, the second
        ' dialog and its message box.
        Using Answer As New Answers(Download, DialogResult.OK, Download, DialogResult.OK)
            SelectTable(Search, 1, "P1")
            Search.btnDownload.PerformClick()
            SelectTable(Search, 1, "H1")
            Search.btnDownload.PerformClick()
            Assert.Equal(2, Answer.Messages.Count)
            Assert.StartsWith("ダウンロードしました。", Answer.Messages(0))
            ' H1 is in file 37, which the copied server lacks, so the second download fails on
            ' "de00037".
            Assert.StartsWith("de00037.uf1をダウンロードできませんでした。", Answer.Messages(1))
            ' Neither success nor failure closes the dialog by itself.
            Assert.Equal({True, True}, StayedOpen)
        End Using
        For Each Name As String In {"de00001.uf1", "degeo.uf1"}
            ' The extracted files match the originals byte for byte, and the failed second run did
            ' not remove them.
            Assert.Equal(File.ReadAllBytes(Path.Combine(Sample, Name)), File.ReadAllBytes(Path.Combine(Saved, Name)))
        Next

        Dim Wizard As New frmUSCensus
        Wizard.Show()
        Wizard.FolderBoxInput.FolderPath = Saved
        Wizard.btnNext.PerformClick()
        ' The wizard offers only the states whose files are in the input folder, here just
        ' Delaware.
        Assert.Equal({"DE:Delaware"}, Wizard.cboStates.Items.Cast(Of String))
    End Sub
End Class
