Imports System.Reflection

' The forms share one message loop and the program's module data, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ui
    ''' <summary>
    ''' Opens the main window as the program does, which loads the title data from the program's
    ''' folder.
    ''' </summary>
    Public Function Start() As frmStart
        Dim Main As New frmStart
        Main.Show()
        Return Main
    End Function

    ''' <summary>Types a file name into a file dialog and presses its OK button.</summary>
    Public Function ChooseFile(ByVal FileName As String) As Action(Of Form)
        Return Sub(Dialog)
                   Dialog.Controls.OfType(Of ComboBox).First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                   CType(Dialog.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function
End Module

''' <summary>
''' Answers, in order, the modal windows that the code under test opens, from a timer that runs
''' inside their modal loops. A DialogResult presses that button of a message box (OK when no
''' reply is left); an Action(Of Form) is run on any other modal window, after the tick, so that
''' the windows it opens in turn are answered too.
''' </summary>
Friend Class Answers
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Replies As Queue(Of Object)
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Clock As New Timer With {.Interval = 50}

    Public Sub New(ParamArray Replies() As Object)
        Me.Replies = New Queue(Of Object)(Replies)
        Clock.Start()
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToArray
            If Dialog.Modal AndAlso Answered.Add(Dialog) Then
                Dim Reply As Object = If(Replies.Count > 0, Replies.Dequeue, DialogResult.OK)
                If Dialog.GetType.Name = "MessageBoxForm" Then
                    Messages.Add(CStr(Dialog.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog)))
                    Dialog.DialogResult = CType(Reply, DialogResult)
                Else
                    Dialog.BeginInvoke(CType(Reply, Action(Of Form)), Dialog)
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub
End Class
