' Stand-in for Microsoft Excel, which is a host program and is not rebuilt here. It is not part of
' the program: put ExcelStub.dll beside DET_for_USCensus2000.exe and CreateObject("Excel.Application")
' finds it by its ProgId. It holds only the members the program calls late-bound: one workbook with
' one sheet, cells written through Range(...).value, and SaveAs writing the cells to the named file
' as tab-separated rows.

<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks

    Public ReadOnly Property Version As String
        Get
            Return "12.0"
        End Get
    End Property

    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Add() As Workbook
        Return New Workbook
    End Function
End Class

Public Class Workbook
    Public ReadOnly Property Worksheets As New Sheets

    ' FileFormat (56 for the Excel 97-2003 format) is taken and not used: every file is written
    ' as tab-separated text.
    Public Sub SaveAs(ByVal Filename As String, Optional ByVal FileFormat As Object = Nothing)
        Dim Sheet As Worksheet = Worksheets.Item(1)
        Dim Lines As New List(Of String)
        For Row As Integer = 1 To Sheet.LastRow
            Dim Fields As New List(Of String)
            For Col As Integer = 1 To Sheet.LastColumn
                Fields.Add(CStr(Sheet.Cell(Row, Col)))
            Next
            Lines.Add(Join(Fields.ToArray, vbTab))
        Next
        System.IO.File.WriteAllLines(Filename, Lines)
    End Sub

    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
    End Sub
End Class

Public Class Sheets
    Private ReadOnly Sheet As New Worksheet

    Public Function Item(ByVal Index As Object) As Worksheet
        Return Sheet
    End Function
End Class

Public Class Worksheet
    Private ReadOnly Cells_Value As New Dictionary(Of String, Object)
    Public LastRow As Integer
    Public LastColumn As Integer

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, "A1")
        End Get
    End Property

    Public Function Range(ByVal Address As String) As Range
        Return New Range(Me, Address)
    End Function

    Public Property Cell(ByVal Row As Integer, ByVal Col As Integer) As Object
        Get
            Dim Value As Object = Nothing
            Cells_Value.TryGetValue(Row & "," & Col, Value)
            Return Value
        End Get
        Set(ByVal Value As Object)
            Cells_Value(Row & "," & Col) = Value
            LastRow = Math.Max(LastRow, Row)
            LastColumn = Math.Max(LastColumn, Col)
        End Set
    End Property
End Class

Public Class Range
    Private ReadOnly Sheet As Worksheet
    Private ReadOnly Top As Integer = 1
    Private ReadOnly Left As Integer = 1

    Public Property NumberFormat As Object

    ' The top-left cell comes from the part before ":", e.g. "A5:R5" gives row 5 and column 1,
    ' "AG4" column 33. A part without letters ("1:4") or digits ("A:C") starts at column or row 1.
    Public Sub New(ByVal Sheet As Worksheet, ByVal Address As String)
        Dim First As String = Split(UCase(Address), ":")(0)
        Dim Letters As String = First.TrimEnd("0123456789".ToCharArray)
        Me.Sheet = Sheet
        If Letters <> "" Then
            Left = 0
            For Each C As Char In Letters
                Left = Left * 26 + Asc(C) - 64
            Next
        End If
        If Letters.Length < First.Length Then Top = CInt(First.Substring(Letters.Length))
    End Sub

    ' A two-dimensional array is written cell by cell from the range's top-left cell.
    Public WriteOnly Property Value As Object
        Set(ByVal Values As Object)
            Dim Arr As Array = Values
            For i As Integer = 0 To Arr.GetLength(0) - 1
                For j As Integer = 0 To Arr.GetLength(1) - 1
                    Sheet.Cell(Top + i, Left + j) = Arr.GetValue(i + Arr.GetLowerBound(0), j + Arr.GetLowerBound(1))
                Next
            Next
        End Set
    End Property
End Class
