Public Class ProgressLabel

    '表示する文字列を設定する《プロパティ》
    Public Property Caption() As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal value As String)
            lblCaption.Text = value
        End Set
    End Property

    'プログレスバーの最大値を設定する《プロパティ》
    Public Property Maximun() As Integer
        Get
            Return ProgressBar.Maximum
        End Get
        Set(ByVal value As Integer)
            ProgressBar.Maximum = value
        End Set
    End Property

    'プログレスバーの値を設定する《プロパティ》
    Public Property Value() As Integer
        Get
            Return ProgressBar.Value
        End Get
        Set(ByVal value As Integer)
            ' A value past the maximum shows as full. The callers loop without yielding, so the
            ' control is redrawn at once.
            If value > ProgressBar.Maximum Then value = ProgressBar.Maximum
            ProgressBar.Value = value
            Me.Refresh()
        End Set
    End Property

    '表示する文字列と最大値を設定し、値を0にして表示する
    Public Sub SetInitialData(ByVal Caption As String, ByVal Maximum As Integer)
        Me.Caption = Caption
        Me.Maximun = Maximum
        Me.Visible = True
        Me.Value = 0
    End Sub

End Class
