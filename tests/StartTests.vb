''' <summary>
''' Checks that the main window loads the shipped title, state and subgroup lists by counting the
''' rows of those same files read as Shift-JIS.
''' </summary>
Public Class StartTests
    Private Shared Function Rows(ByVal Name As String) As String()
        Return File.ReadAllLines(Path.Combine(Application.StartupPath, Name), System.Text.Encoding.GetEncoding("Shift-JIS"))
    End Function

    <Fact>
    Public Sub MainWindowLoadsTheShippedTitleData()
        Dim Main As frmStart = Ui.Start()
        Dim Titles() As String = Rows("2000_sf1-4_data_title.csv")

        ' Tables are counted as the rows after the header whose third field is non-empty; items
        ' are counted as every row after the header.
        Assert.Equal(Titles.Skip(1).Count(Function(Row) Row.Split(","c)(2) <> ""), Table_Data_Num)
        Assert.Equal(Titles.Length - 1, Item_Data_Num)
        ' The state and subgroup files are compared at full length, with no header row subtracted,
        ' unlike the title file.
        Assert.Equal(Rows("states.csv").Length, States_Code.Count(Function(S) S.abb <> ""))
        Assert.Equal(Rows("sf2_subgroup.csv").Length, SF2_SubGroup.Count(Function(S) S.Code <> ""))
        Assert.Equal(Rows("sf4_subgroup.csv").Length, SF4_SubGroup.Count(Function(S) S.Code <> ""))
        Assert.Equal("合衆国センサス2000データ抽出ツール Version" & GetType(frmStart).Assembly.GetName.Version.ToString, Main.Text)
        Main.Close()
    End Sub
End Class
