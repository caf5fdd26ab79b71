Public Class ctrWidget

    Public Sub New(ByVal intCount As Integer, ByVal isDue As Boolean)
        InitializeComponent()
        ShowValue(intCount, isDue)
    End Sub

    ''' <summary>
    ''' Count shows with digit grouping, e.g. 12345 as 12,345. Red needs isDue and a count above
    ''' zero.
    ''' </summary>
    Public Sub ShowValue(ByVal intCount As Integer, ByVal isDue As Boolean)
        'populate widget values
        LabelControl1.Text = String.Format("{0:#,##0}", intCount)
        'if isDue = true, then make any text in red
        If isDue = True AndAlso intCount > 0 Then
            LabelControl1.ForeColor = Color.Red
        Else
            LabelControl1.ForeColor = Color.Black
        End If

    End Sub

End Class
