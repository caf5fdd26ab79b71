Imports Aldatec.Library

''' <summary>
''' The criteria of a job search tab: the dates and the text, with how the text is matched.
''' </summary>
Public Class FilterText
    Private m_option As SearchTextOptions

    Public Property FromDate As Date?
    Public Property ToDate As Date?
    Public Property FilterText As String

    Public Sub New(ByVal opt As SearchTextOptions, ByVal text As String)
        m_option = opt
        FilterText = text
    End Sub

    ''' <summary>
    ''' The text as a LIKE pattern for its option, e.g. "AB" with BeginWith gives "AB%".
    ''' </summary>
    Public ReadOnly Property SQLValue As String
        Get
            Select Case m_option
                Case SearchTextOptions.BeginWith : Return FilterText & "%"
                Case SearchTextOptions.EndWith : Return "%" & FilterText
                Case SearchTextOptions.Contain : Return "%" & FilterText & "%"
                Case Else : Return FilterText
            End Select
        End Get
    End Property
End Class
