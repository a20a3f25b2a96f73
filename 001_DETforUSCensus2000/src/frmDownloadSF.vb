''' <summary>
''' Downloads one Summary File data file and the geo file for a chosen state from the configured
''' server into a chosen folder, then unpacks them. Callers open it through the ShowDialog overload,
''' which stores the summary file number and the file number before the base dialog runs, so that
''' Load can fill the labels and pick the subgroup list. The download handler builds both names from
''' the selected state and, for SF2 and SF4, from the subgroup code. It then fetches, extracts and
''' deletes each zip in turn while advancing the progress label.
''' </summary>
Public Class frmDownloadSF
    ''' <summary>
    ''' Besides the label, this number picks the subgroup list in Load and both the name pattern and
    ''' the archive suffix in the download.
    ''' </summary>
    Private sfx As Integer              'Summary File番号
    Private FTPfile_num As Integer      'Summary Fileの中のファイルの番号

    'Summary File番号とファイル番号を受け取ってダイアログを表示する
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal Summry_idx As Integer, ByVal FTPfile_num As Integer) As DialogResult
        ' Both values have to be stored before MyBase.ShowDialog, because Load reads them while
        ' the form is being shown.
        sfx = Summry_idx
        Me.FTPfile_num = FTPfile_num
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub frmDownloadSF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        lblSummaryFile.Text = "Summary File:" & sfx
        lblFileNumber.Text = "ファイル番号:" & FTPfile_num

        'State リストの設定（States_Codeと同じ順番）
        For i = 0 To States_Code.Length - 1
            ' btnDownload reads States_Code(cboStates.SelectedIndex), so item positions in this
            ' list must stay in step with the array.
            If States_Code(i).abb <> "" Then
                cboStates.Items.Add(States_Code(i).abb & ":" & States_Code(i).Name)
            End If
        Next
        ' Selecting index 0 requires that at least one state was added above.
        cboStates.SelectedIndex = 0

        'SubGroupリストの設定（SF2、SF4のみ）
        Select Case sfx
            Case 2
                SubGroup_List_Set(SF2_SubGroup)
            Case 4
                SubGroup_List_Set(SF4_SubGroup)
            Case Else
                ' For SF1 and SF3 the subgroup box stays empty and disabled, and the download
                ' ignores it.
                cboSubGroup.Enabled = False
        End Select

        ' Offers the folder that was saved after the last successful download.
        FolderBoxSave.FolderPath = My.Settings.SF_SaveFolder
    End Sub

    Private Sub SubGroup_List_Set(ByVal SubGroup() As SF2_4_SubGroup_Info)
        For Each SG As SF2_4_SubGroup_Info In SubGroup
            If SG.Code <> "" Then
                cboSubGroup.Items.Add(SG.Code & ":" & SG.Name)
            End If
        Next
        ' Selecting index 0 requires that at least one subgroup code was non-empty.
        cboSubGroup.SelectedIndex = 0
    End Sub

    'データファイルとGeoファイルをダウンロードして保存フォルダに解凍する
    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Dim abb As String
        Dim URL As String
        Dim Zip_Name As String
        Dim Zip_File As String
        Dim Names(1) As String
        Dim i As Integer

        With States_Code(cboStates.SelectedIndex)
            abb = LCase(.abb)
            ' The setting is joined as it stands, so it must end with a separator; state "New
            ' York" in SF1 gives the setting followed by "Summary_File_1/New_York/".
            URL = My.Settings.SF_DownloadURL & "Summary_File_" & sfx & "/" & Replace(.Name, " ", "_") & "/"
        End With
        ' The names are those that frmUSCensus reads, e.g. "ca00003" for SF1/SF3 and "ca00103"
        ' for SF2/SF4 with subgroup "001".
        Select Case sfx
            Case 2, 4
                ' The subgroup code is the first three characters of the combo text, and Right
                ' keeps only the last two digits of the number: "400:Hispanic..." with file 1 for
                ' "de" gives "de" & "400" & "01" = "de40001".
                Names(0) = abb & Mid(cboSubGroup.Text, 1, 3) & Strings.Right("00" & FTPfile_num, 2)
            Case Else
                ' File 37 for state "de" pads to "00037", giving "de00037".
                Names(0) = abb & Strings.Right("00000" & FTPfile_num, 5)
        End Select
        Names(1) = abb & "geo"

        ' There is one step per name, so the bar is full only after the geo file.
        ProgressLabel.SetInitialData("ダウンロード中", Names.Length)
        Try
            ' The data file comes first; if it fails, the geo file is never tried.
            For i = 0 To Names.Length - 1
                ' Each file comes in its own archive, e.g. "ca00003_uf1.zip" holds "ca00003.uf1".
                Zip_Name = Names(i) & "_uf" & sfx & ".zip"
                Zip_File = FolderBoxSave.FolderPath & "\" & Zip_Name
                Using WC As New System.Net.WebClient
                    WC.DownloadFile(URL & Zip_Name, Zip_File)
                End Using
                Using Zip As System.IO.Compression.ZipArchive = System.IO.Compression.ZipFile.OpenRead(Zip_File)
                    For Each Entry As System.IO.Compression.ZipArchiveEntry In Zip.Entries
                        ' Each entry is written under its bare name, so any folders inside the
                        ' archive are flattened, and True overwrites an existing file of that
                        ' name.
                        System.IO.Compression.ZipFileExtensions.ExtractToFile(Entry, FolderBoxSave.FolderPath & "\" & Entry.Name, True)
                    Next
                End Using
                ' The zip is removed only after a successful extraction; when an exception occurs,
                ' it stays in the folder.
                System.IO.File.Delete(Zip_File)
                ProgressLabel.Value = i + 1
            Next
        Catch ex As Exception
            ProgressLabel.Visible = False
            ' i still holds the index of the file that failed, so the message names it, e.g.
            ' "de00037.uf1". The dialog stays open and the folder setting is not saved.
            MsgBox(Names(i) & ".uf" & sfx & "をダウンロードできませんでした。" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            Return
        End Try
        ProgressLabel.Visible = False

        ' The folder is saved only after both files were extracted.
        My.Settings.SF_SaveFolder = FolderBoxSave.FolderPath
        MsgBox("ダウンロードしました。" & vbCrLf & "保存フォルダ" & vbCrLf & FolderBoxSave.FolderPath)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
