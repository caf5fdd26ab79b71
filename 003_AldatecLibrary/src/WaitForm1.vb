''' <summary>
''' The wait form the splash screen managers show while work runs: a caption and a description
''' line.
''' </summary>
Public Class WaitForm1
    Inherits DevExpress.XtraWaitForm.WaitForm

    Private ReadOnly lblCaption As New Label With {.Dock = DockStyle.Top, .Height = 24, .Text = "Please Wait", .Font = New Font("Tahoma", 10, FontStyle.Bold)}
    Private ReadOnly lblDescription As New Label With {.Dock = DockStyle.Fill, .Text = "Loading ..."}

    Public Sub New()
        ClientSize = New Size(246, 60)
        Padding = New Padding(10)
        Controls.Add(lblDescription)
        Controls.Add(lblCaption)
    End Sub

    Public Overrides Sub SetCaption(caption As String)
        MyBase.SetCaption(caption)
        lblCaption.Text = caption
    End Sub

    Public Overrides Sub SetDescription(description As String)
        MyBase.SetDescription(description)
        lblDescription.Text = description
    End Sub

End Class
