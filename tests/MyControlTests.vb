''' <summary>
''' Checks the two custom controls on their own, without starting the main window.
''' </summary>
Public Class MyControlTests
    <Fact>
    Public Sub ProgressLabelStartsEmptyAndShowsAValuePastTheMaximumAsFull()
        ' The starting Value of 30 and the hidden state show that SetInitialData resets both.
        Dim Progress As New MyControl.ProgressLabel With {.Visible = False, .Value = 30}
        Progress.SetInitialData("データファイル処理中", 100)
        Assert.Equal({"データファイル処理中", "100", "0", "True"}, {Progress.Caption, CStr(Progress.Maximun), CStr(Progress.Value), CStr(Progress.Visible)})

        Progress.Value = 250
        Assert.Equal(100, Progress.Value)
    End Sub

    <Fact>
    Public Sub FolderBoxRaisesFolderChangedWhenThePathChanges()
        Dim Box As New MyControl.FolderBox
        Dim Raised As New List(Of String)
        AddHandler Box.FolderChanged, Sub(FolderPath) Raised.Add(FolderPath)
        Box.FolderPath = "/data"
        ' The second assignment leaves the text unchanged, so no second event is raised.
        Box.FolderPath = "/data"
        Assert.Equal({"/data"}, Raised)
    End Sub
End Class
