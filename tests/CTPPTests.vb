''' <summary>
''' Drives the CTPP form end to end on a sample commuting file. Open fills in the input file, a
''' fresh output file and the two prefix lists. Extract presses OK while Answers replies to two
''' message boxes, then returns the written lines. The tests cover the summed worker rows, the
''' census-code option, saving and reloading a prefix list, and the messages for missing input.
''' </summary>
Public Class CTPPTests
    Private Shared ReadOnly Sample As String = Path.Combine(Application.StartupPath, "data", "ctpp", "ctpp_part3.csv")

    ''' <summary>Opens the CTPP form on the sample file, with an output file in a new folder.</summary>
    Private Shared Function Open(ByVal Residence() As String, ByVal WorkPlace() As String) As frmCTPP
        Dim Ctpp As New frmCTPP
        ' The form is shown first so that its Load handler has run before the test fills in the
        ' boxes.
        Ctpp.Show()
        Ctpp.FileOpenBox.FileName = Sample
        Ctpp.FileSaveBox.FileName = Path.Combine(Ui.NewFolder(), "flows.xls")
        Ctpp.lstResidenceRestriction.Items.AddRange(Residence)
        Ctpp.lstWorkPlaceRestriction.Items.AddRange(WorkPlace)
        Return Ctpp
    End Function

    Private Shared Function Extract(ByVal Ctpp As frmCTPP) As String()
        ' Two replies are queued, OK for the first message box and No for the second; the count
        ' check confirms that exactly two appeared.
        Using Answer As New Answers(DialogResult.OK, DialogResult.No)
            Ctpp.btnOK.PerformClick()
            Assert.Equal(2, Answer.Messages.Count)
        End Using
        Return File.ReadAllLines(Ctpp.FileSaveBox.FileName)
    End Function

    <Fact>
    Public Sub ExtractSumsWorkersPerResidenceCodeWithTheInnerFlag()
        Ui.Start()
        ' Residence prefix "10" with work-place prefixes "10003" and "1000104" is used; the
        ' expected Inner Flag is True only for codes that begin with "1000104".
        Dim Rows() As String = Extract(Open({"10"}, {"10003", "1000104"}))

        Assert.Equal({"Census Tract COde" & vbTab & "Number of Worker Commuting Specified Areas" & vbTab & "Inner Flag",
                      "10001" & vbTab & "500" & vbTab & "False",
                      "1000190592" & vbTab & "120" & vbTab & "False",
                      "100010401" & vbTab & "400" & vbTab & "True",
                      "10001040201" & vbTab & "75" & vbTab & "True"}, Rows)
    End Sub

    <Fact>
    Public Sub CensusCodesPickTheOtherCountySubdivisionFields()
        Ui.Start()
        Dim Ctpp As frmCTPP = Open({"10"}, {"10003"})
        ' With census codes on, the second data row changes from "1000190592" to "10001020".
        Ctpp.edbCensusCode.Checked = True

        Assert.Equal("10001020" & vbTab & "120" & vbTab & "False", Extract(Ctpp)(2))
    End Sub

    <Fact>
    Public Sub PrefixListSavedAndLoadedBack()
        Ui.Start()
        Dim Ctpp As frmCTPP = Open({"10", "24015"}, {})
        Dim Saved As String = Path.Combine(Ui.NewFolder(), "residence.txt")
        ' In order, the replies give the save dialog its file name, OK its confirmation, give the
        ' load dialog the same name, then OK its confirmation.
        Using Answer As New Answers(Ui.ChooseFile(Saved), DialogResult.OK, Ui.ChooseFile(Saved), DialogResult.OK)
            Ctpp.btnSaveRSettei.PerformClick()
            ' The residence list is saved and then loaded into the work-place list, which the
            ' final assertion checks.
            Ctpp.btnLoadWSettei.PerformClick()
            Assert.Equal({Saved & "に出力しました。", "設定を" & Saved & "から取り込みました。"}, Answer.Messages)
        End Using
        Assert.Equal({"10", "24015"}, Ctpp.lstWorkPlaceRestriction.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ErrorPathsSayWhatIsMissing()
        Ui.Start()
        Dim Ctpp As frmCTPP = Open({}, {})
        Dim Output As String = Ctpp.FileSaveBox.Folder
        Using Answer As New Answers()
            ' Clearing the inner text box empties the file name without going through the FileName
            ' property.
            Ctpp.FileOpenBox.Controls.OfType(Of TextBox).Single.Text = ""
            Ctpp.btnOK.PerformClick()
            Ctpp.FileOpenBox.FileName = Sample
            Ctpp.FileSaveBox.Controls.OfType(Of TextBox).Single.Text = ""
            Ctpp.btnOK.PerformClick()
            ' OnKeyDown is protected, so reflection sends Enter to the empty residence text box.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctpp.txtResidenceRestriction, {New KeyEventArgs(Keys.Enter)})
            Ctpp.btnSaveWSettei.PerformClick()
            Assert.Equal({"元のファイルが指定してありません。", "出力ファイルが指定してありません。", "文字が設定してありません。", "設定がありません。"}, Answer.Messages)
        End Using
        Assert.Empty(Ctpp.lstResidenceRestriction.Items)
        ' None of the failed attempts wrote anything to the output folder.
        Assert.Empty(Directory.GetFiles(Output))
    End Sub
End Class
