''' <summary>
''' Holds a display name and an integer value together; ToString returns the name, so a list control
''' shows the name while ItemData carries the number alongside it.
''' </summary>
Public Class Mylist

  Private sName As String = ""
  Private iID As Integer = 0

  Public Sub New()
    sName = ""
    iID = 0
  End Sub

  Public Sub New(ByVal Name As String, ByVal ID As Integer)
    sName = Name
    iID = ID
  End Sub

  Public Property Name() As String
    Get
      Return sName
    End Get
    Set(ByVal Value As String)
      sName = Value
    End Set
  End Property

  Public Property ItemData() As Integer
    Get
      Return iID
    End Get
    Set(ByVal Value As Integer)
      iID = Value
    End Set
  End Property

  Public Overrides Function ToString() As String
    Return sName
  End Function

End Class
