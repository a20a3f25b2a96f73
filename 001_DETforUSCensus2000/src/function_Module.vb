''' <summary>
''' Holds shared lookup arrays for state codes, tables, items and SF2/SF4 subgroups, plus standalone
''' helpers. The helpers size a ComboBox drop-down, collect files from a folder tree, split
''' delimited text with quote handling, match search words and release COM objects. Only States_Code
''' is given a size here; the other arrays are Nothing until resized with ReDim. The helpers share
''' no state with each other or with the arrays, and GetAllFiles and MRComObject return their
''' results through ByRef arguments.
''' </summary>
Module function_Module

    ''' <summary>
    ''' Declared with upper bound 56, so it has 57 slots, indexed 0 to 56.
    ''' </summary>
    Public States_Code(56) As States_Code_Info
    Structure States_Code_Info
        Dim abb As String
        Dim Name As String
        Dim Code As String
    End Structure

    Structure Table_Data_Info
        Dim sfx As Int16
        Dim FTPfilenum As Int16
        Dim Code As String
        Dim Name As String
        Dim Universe As String
        Dim Item_num As Integer
        Dim File_Start_Pos As Integer
        Dim Item_Name_Start_Pos As Integer
    End Structure
    Public Table_Data() As Table_Data_Info
    Structure Item_Data_Info
        Dim Code As String
        Dim Name As String
    End Structure
    Public Item_Data() As Item_Data_Info
    Public Table_Data_Num As Integer
    Public Item_Data_Num As Integer

    Structure SF2_4_SubGroup_Info
        Dim Category As String
        Dim Code As String
        Dim Name As String
    End Structure
    Public SF2_SubGroup() As SF2_4_SubGroup_Info
    Public SF4_SubGroup() As SF2_4_SubGroup_Info

    Public Sub ComboBox_Width(ByRef cbx As ComboBox)
        'ComboBoxに描かれる文字列の幅を測る
        Dim myGraphics As System.Drawing.Graphics = cbx.Parent.CreateGraphics()
        Dim myFont As System.Drawing.Font = cbx.Font

        With cbx
            Dim i, mw As Integer
            ' Starting from the current width means the drop-down is only ever widened past the
            ' box, never made narrower than it.
            mw = .Width

            For i = 0 To .Items.Count - 1
                ' Each item is cast to String, so items must be strings; measuring uses the
                ' parent's Graphics with the box's own font.
                Dim sz As System.Drawing.SizeF = myGraphics.MeasureString(CType(.Items(i), String), myFont)

                'いちばん大きい幅を求める
                If sz.Width > mw Then mw = CInt(sz.Width)

            Next

            '幅が変更されたか調べる (されたときのみセットする)
            If mw <> .Width Then
                'ドロップダウンリストの項目数がMaxDropDownItemsよりも大きい時
                If .Items.Count > .MaxDropDownItems Then
                    'スクロールバーの幅を加える
                    .DropDownWidth = mw + 50
                Else
                    ' If the longest item fits within the box, DropDownWidth is left unchanged;
                    ' otherwise it becomes the longest measured width, plus 50 for a scroll bar
                    ' when there are more items than MaxDropDownItems.
                    .DropDownWidth = mw
                End If
            End If
        End With
        ' CreateGraphics returns a new Graphics on every call, so it is disposed here.
        myGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Appends to files and never clears it, so repeated calls accumulate entries and keep
    ''' duplicates; a missing folder adds nothing.
    ''' </summary>
    Public Sub GetAllFiles(ByVal folder As String, ByVal searchPattern As String, ByRef files As System.Collections.ArrayList, ByVal Path_Get_f As Boolean, ByVal Sub_Folder_Check_F As Boolean)

        If (System.IO.Directory.Exists(folder)) Then
            Dim fileName As String
            'このフォルダ内にあるすべてのファイルを取得する
            Dim arr As String() = System.IO.Directory.GetFiles(folder, searchPattern)
            ' Bare file names lose their folder, so same-named files from different subfolders
            ' cannot be told apart.
            If Path_Get_f = False Then
                For Each fileName In arr
                    files.Add(System.IO.Path.GetFileName(fileName))
                Next fileName
            Else
                files.AddRange(arr)
            End If
            If Sub_Folder_Check_F = True Then
                Dim subFolder As String
                'このフォルダ内にあるすべてのフォルダを取得する
                Dim arr2 As String() = System.IO.Directory.GetDirectories(folder)
                'フォルダの場合は、このメソッドを呼び出す（再帰）
                For Each subFolder In arr2
                    ' The same list and flags are passed down, so each folder's own files come
                    ' before those of its subfolders.
                    GetAllFiles(subFolder, searchPattern, files, Path_Get_f, Sub_Folder_Check_F)
                Next subFolder
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits Wo on a space, comma or tab and returns the fields; empty input, or any other
    ''' Split_Chr, gives an empty list.
    ''' </summary>
    Public Function String_Cut(ByVal Wo As String, ByVal Split_Chr As String) As System.Collections.ArrayList
        String_Cut = New System.Collections.ArrayList
        If Len(Wo) = 0 Then
            Exit Function
        End If
        Dim nn As Integer
        Dim i As Integer
        Dim mid_Wo As String
        Dim j As Integer
        Dim s As String
        Dim chr_st_Flag As Integer
        Dim Dim_Flag As Boolean
        Select Case Split_Chr
            Case " "
                j = Len(Wo)
                ' A string of only spaces yields no fields.
                If Wo = Space(j) Then Exit Function
                While Left(Wo, 1) = " " : Wo = Mid(Wo, 2) : End While
                ' The appended space acts as a terminator, so the last token is emitted inside the
                ' loop.
                Wo += " "
                j = Len(Wo)
                chr_st_Flag = 0
                nn = 1
                For i = 1 To j
                    mid_Wo = Mid(Wo, i, 1)
                    ' A quote toggles chr_st_Flag, so spaces inside quotes do not split.
                    If mid_Wo = """" Then chr_st_Flag = 1 - chr_st_Flag
                    Select Case mid_Wo
                        Case " "
                            If chr_st_Flag = 0 Then
                                s = Mid(Wo, nn, i - nn)
                                If Left(s, 1) = """" Then s = Mid(s, 2)
                                If Right(s, 1) = """" Then s = Mid(s, 1, Len(s) - 1)
                                String_Cut.Add(s)
                                ' Skipping the run of spaces, then stepping i back one, lets the
                                ' For increment land on the next token's first character; for a
                                ' "b c" the result is a and b c.
                                While Mid(Wo, i, 1) = " " : i = i + 1 : End While
                                nn = i : i = i - 1
                            End If
                    End Select
                Next i
            Case ","
                ' For 1,"x,y",2 the fields are 1, x,y and 2.
                Wo += ","
                chr_st_Flag = 0
                Dim_Flag = False
                nn = 1
                For i = 1 To Len(Wo)
                    mid_Wo = Mid(Wo, i, 1)
                    Select Case mid_Wo
                        Case """"
                            chr_st_Flag = 1 - chr_st_Flag
                            Dim_Flag = True
                            ' nn records the opening quote's position for the quoted-field
                            ' extraction below.
                            If chr_st_Flag = 1 Then nn = i
                        Case ","
                            If chr_st_Flag = 0 Then
                                If Dim_Flag = False Then
                                    ' Unquoted fields are trimmed; quoted fields are not.
                                    s = Trim(Mid(Wo, nn, i - nn))
                                    nn = i + 1
                                Else
                                    ' Length i-nn-2 starts after the opening quote and stops
                                    ' before the character preceding the comma; in the example,
                                    ' the quote at 3 and comma at 8 give Mid(Wo, 4, 3) = x,y.
                                    s = Mid(Wo, nn + 1, i - nn - 2)
                                    nn = i + 1
                                    Dim_Flag = False
                                End If
                                String_Cut.Add(s)
                            End If
                    End Select
                Next i
            Case vbTab
                Wo += vbTab
                nn = 1
                For i = 1 To Len(Wo)
                    mid_Wo = Mid(Wo, i, 1)
                    Select Case mid_Wo
                        Case vbTab
                            ' Tab mode ignores quotes and trims each field; adjacent tabs give
                            ' empty strings.
                            s = Trim(Mid(Wo, nn, i - nn))
                            String_Cut.Add(s)
                            nn = i + 1
                    End Select
                Next
        End Select
    End Function

    ''' <summary>
    ''' Case-insensitive substring test: with And_Flag True every word in Check_Words must occur in
    ''' Word, otherwise one is enough.
    ''' </summary>
    Public Function Check_MultiWords_in(ByRef Word As String, ByRef Check_Words As String, ByVal And_Flag As Boolean) As Boolean
        Dim Words() As String
        Dim Words_Num As Integer
        ' Splitting on single spaces means repeated spaces produce empty entries, which are tested
        ' like any other word.
        Words = Split(Check_Words, " ")
        Words_Num = 0
        For Each w As String In Words
            If InStr(Word.ToUpper, w.ToUpper) <> 0 Then Words_Num += 1
        Next
        If And_Flag = True Then
            ' For Word = Census Tract and Check_Words = tract cen, both words match, so 2 of 2
            ' gives True.
            If Words.GetLength(0) = Words_Num Then
                Check_MultiWords_in = True
            Else
                Check_MultiWords_in = False
            End If
        Else
            If Words_Num = 0 Then
                Check_MultiWords_in = False
            Else
                Check_MultiWords_in = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Releases a COM reference and always leaves the caller's variable as Nothing.
    ''' </summary>
    Public Sub MRComObject(ByRef objCom As Object)
        Try
            If (objCom Is Nothing) Then
                Return
            End If
            Dim Ret As Integer
            If System.Runtime.InteropServices.Marshal.IsComObject(objCom) Then
                ' ReleaseComObject returns the remaining reference count, so this loops until it
                ' reaches 0.
                Do
                    Ret = System.Runtime.InteropServices.Marshal.ReleaseComObject(objCom)
                Loop While Ret > 0
            End If
        Catch
        Finally
            ' Being in Finally, this also runs after the early Return and after any swallowed
            ' exception.
            objCom = Nothing
        End Try
    End Sub



End Module
