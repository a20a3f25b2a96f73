''' <summary>
''' Runs the census wizard end to end on a sample Delaware folder. Walk opens the wizard and presses
''' Next through the data set, area and table pages, returning early when the area page does not
''' appear. Extract picks an output folder and format, presses Next once more while two message
''' boxes are answered, and returns the written files sorted by name. Fields splits an output file
''' into rows, and Items takes a sample record's values after its first five fields, so outputs can
''' be compared with the source.
''' </summary>
Public Class SummaryFileTests
    Private Shared ReadOnly Sample As String = Path.Combine(Application.StartupPath, "data", "sf")

    ''' <summary>
    ''' Opens the wizard on a data folder and walks it, page by page, as far as the chosen values
    ''' allow: summary file, then summary level and subgroup, then the checked tables.
    ''' </summary>
    Private Shared Function Walk(ByVal Folder As String, ByVal sfx As Integer, ByVal Level As String, ByVal Tables() As String, Optional ByVal SubGroup As String = "") As frmUSCensus
        Dim Wizard As New frmUSCensus
        Wizard.Show()
        Wizard.FolderBoxInput.FolderPath = Folder
        ' The radio buttons are found by name, e.g. rdbSF2 for Summary File 2.
        CType(Wizard.gbDataSet.Controls("rdbSF" & sfx), RadioButton).Checked = True
        Wizard.btnNext.PerformClick()
        ' When the first Next stops with an error, the area page stays hidden and the rest of the
        ' walk is skipped.
        If Not Wizard.gbArea.Visible Then Return Wizard
        Wizard.cboSummaryLevel.SelectedIndex = Wizard.cboSummaryLevel.FindString(Level)
        If SubGroup <> "" Then Wizard.cboSubGroup.SelectedIndex = Wizard.cboSubGroup.FindString(SubGroup)
        Wizard.btnNext.PerformClick()
        For Each Code As String In Tables
            ' Matching on the code plus a colon keeps "P1:" from selecting an entry such as "P12".
            Wizard.chklTable.SetItemChecked(Wizard.chklTable.FindString(Code & ":"), True)
        Next
        Wizard.btnNext.PerformClick()
        Return Wizard
    End Function

    ''' <summary>Runs 抽出 on the output page and answers "open the output file?" with No.</summary>
    Private Shared Function Extract(ByVal Wizard As frmUSCensus, ByVal Csv As Boolean) As List(Of String)
        Dim Output As String = Ui.NewFolder()
        Wizard.FolderBoxOutput.FolderPath = Output
        Wizard.rdbCSV.Checked = Csv
        Wizard.rdbXLS.Checked = Not Csv
        Using Answer As New Answers(DialogResult.OK, DialogResult.No)
            Wizard.btnNext.PerformClick()
            Assert.Equal(2, Answer.Messages.Count)
        End Using
        ' Sorting by file name gives a stable order, e.g. de00001 before de00037.
        Return Directory.GetFiles(Output).Select(Function(F) Path.GetFileName(F)).OrderBy(Function(F) F).Select(Function(F) Path.Combine(Output, F)).ToList
    End Function

    Private Shared Function Fields(ByVal FileName As String, ByVal Separator As Char) As String()()
        Return File.ReadAllLines(FileName).Select(Function(Line) Line.Split(Separator)).ToArray
    End Function

    Private Shared Function Items(ByVal FileName As String, ByVal Record As Integer) As String()
        ' Record is 1-based; Skip(5) drops the record's first five fields, leaving only item
        ' values.
        Return File.ReadAllLines(Path.Combine(Sample, FileName))(Record - 1).Split(","c).Skip(5).ToArray
    End Function

    <Fact>
    Public Sub CsvAtTractLevelWritesHeadersAndOneRowPerTract()
        Ui.Start()
        Dim Out As List(Of String) = Extract(Walk(Sample, 1, "140", {"P1", "P2"}), True)

        Assert.Equal({"de00001-uf1.csv"}, Out.Select(Function(F) Path.GetFileName(F)))
        Dim Csv()() As String = Fields(Out(0), ","c)
        ' There are four header rows (table titles, item titles, item codes and column names) plus
        ' one row for each of the three tracts.
        Assert.Equal(4 + 3, Csv.Length)
        ' Columns 0 to 12 hold the area fields and items start at column 13; a table title appears
        ' only above its table's first item.
        Assert.Equal({"P1:TOTAL POPULATION", "P2:URBAN AND RURAL", "", "", "", "", ""}, Csv(0).Skip(13))
        Assert.Equal({"Total population", "Total population", "", "", "", "", ""}, Csv(1).Skip(13))
        Assert.Equal({"P001001", "P002001", "P002002", "P002003", "P002004", "P002005", "P002006"}, Csv(2).Skip(13))
        Assert.Equal({"Code", "Area_Name", "Logical_Record_Number"}, Csv(3).Take(3))
        Assert.Equal({"Total", "Total", "Urban"}, Csv(3).Skip(13).Take(3))
        ' Tracts 040100 and 000200 end in 00 and lose it; 040201 keeps all six digits.
        Assert.Equal({"100010401", "Census Tract 401", "0000005"}, Csv(4).Take(3))
        Assert.Equal({"10001040201", "Census Tract 402.01", "0000006"}, Csv(5).Take(3))
        Assert.Equal({"100030002", "Census Tract 2", "0000009"}, Csv(6).Take(3))
        Assert.Equal(Items("de00001.uf1", 6), Csv(5).Skip(13))
        Assert.Equal("3075", Csv(5)(4))

        ' Geo records are Latin-1: an accented area name is read as written, with the counts after it.
        Dim Subdivision() As String = Fields(Extract(Walk(Sample, 1, "060", {"P1"}), True)(0), ","c)(4)
        ' After the code, the name and the logical record number, columns 4 and 5 hold the
        ' subdivision's two counts.
        Assert.Equal({"1000190592", "Cañon CCD", "0000011", "4321", "1700"}, Subdivision.Take(3).Concat(Subdivision.Skip(4).Take(2)))
    End Sub

    <Fact>
    Public Sub TablesOfTwoFileNumbersGiveOneFileEach()
        Ui.Start()
        ' At level 050, P2 from file 1 and H3 and H4 from file 37 give one output per file number.
        Dim Out As List(Of String) = Extract(Walk(Sample, 1, "050", {"P2", "H3", "H4"}), True)

        Assert.Equal({"de00001-uf1.csv", "de00037-uf1.csv"}, Out.Select(Function(F) Path.GetFileName(F)))
        ' H3 and H4 sit after H1 and H2 in file 37, so their items start at the eighth value.
        Dim Housing()() As String = Fields(Out(1), ","c)
        Assert.Equal({"H3:OCCUPANCY STATUS", "", "", "H4:TENURE", "", ""}, Housing(0).Skip(13))
        Assert.Equal(Items("de00037.uf1", 3).Skip(7), Housing(5).Skip(13))
        ' In file 1 only P2 is asked for, so the single P1 value at the start of the record is
        ' skipped.
        Assert.Equal(Items("de00001.uf1", 2).Skip(1), Fields(Out(0), ","c)(4).Skip(13))
    End Sub

    <Fact>
    Public Sub ExcelRunWritesTheSameCellsThroughTheStandIn()
        Ui.Start()
        Dim Csv As List(Of String) = Extract(Walk(Sample, 1, "140", {"P1", "P2"}), True)
        ' The XLS run's file is read as tab-separated text and must hold the same cells as the CSV
        ' run.
        Dim Xls As List(Of String) = Extract(Walk(Sample, 1, "140", {"P1", "P2"}), False)

        Assert.Equal({"de00001-uf1.xls"}, Xls.Select(Function(F) Path.GetFileName(F)))
        Assert.Equal(Fields(Csv(0), ","c), Fields(Xls(0), ControlChars.Tab))
    End Sub

    <Fact>
    Public Sub Sf2ListsTheFolderStatesAndSubgroupsAndReadsTheSubgroupFile()
        Ui.Start()
        ' Summary File 2, county level 050, subgroup 400 and table PCT1.
        Dim Wizard As frmUSCensus = Walk(Sample, 2, "050", {"PCT1"}, "400")

        Assert.Equal({"DE:Delaware"}, Wizard.cboStates.Items.Cast(Of String))
        Assert.Equal({"001:Total population", "400:Hispanic or Latino (of any race)"}, Wizard.cboSubGroup.Items.Cast(Of String))
        Dim Out As List(Of String) = Extract(Wizard, True)
        ' The name joins state, subgroup 400 and file number 01 into "de40001".
        Assert.Equal({"de40001-uf2.csv"}, Out.Select(Function(F) Path.GetFileName(F)))
        ' The second data row must match record 3 of the sample for PCT1's first item.
        Assert.Equal(Items("de40001.uf2", 3).Take(1), Fields(Out(0), ","c)(5).Skip(13))
    End Sub

    <Fact>
    Public Sub ErrorPathsSayWhatIsMissing()
        Ui.Start()
        Dim NoGeo As String = Ui.NewFolder()
        File.Copy(Path.Combine(Sample, "de00001.uf1"), Path.Combine(NoGeo, "de00001.uf1"))

        Using Answer As New Answers()
            ' The sample has no Summary File 3 files, so the first Next stops with the first
            ' message.
            Assert.False(Walk(Sample, 3, "140", {}).gbArea.Visible)
            ' NoGeo holds only the data file, so the geo header check fails.
            Assert.False(Walk(NoGeo, 1, "140", {}).gbArea.Visible)
            Dim NoTable As frmUSCensus = Walk(Sample, 1, "140", {})
            ' With no table checked, the wizard stays on the table page.
            Assert.True(NoTable.gbTable.Visible)
            Dim NoLevel As frmUSCensus = Walk(Sample, 1, "010", {"P1"})
            Dim Output As String = Ui.NewFolder()
            NoLevel.FolderBoxOutput.FolderPath = Output
            NoLevel.rdbCSV.Checked = True
            NoLevel.btnNext.PerformClick()
            ' Level 010 has no records in the sample, so nothing is written and the fourth message
            ' appears.
            Assert.Empty(Directory.GetFiles(Output))
            Assert.Equal({"Summary File3のファイルが見つかりません。",
                          "Summary File1のGeo Headerファイルが見つかりません。",
                          "変換する表が選択してありません。",
                          "指定されたSummary Levelのデータが見つかりませんでした。"}, Answer.Messages)
        End Using
    End Sub
End Class
