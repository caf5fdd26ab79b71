' Holds a booking message's text, its category from SystemSettingsExtended.BookingMessage and a
' numeric id. An instance is built from a category alone, which leaves the text empty, or from
' custom text with an optional id. TranslateField_New rewrites the stored text in place, filling
' in or dropping bracketed sections that hold a tag word. The shared lookups return a message's
' text from a list, matched by category or by id.
Namespace DAL

Public Class BookingMessage

    Private mMessage As String = ""

    Private m_Type As SystemSettingsExtended.BookingMessage
    Private _Id As Integer

    Public Property MessageId As Integer
        Get
            Return _Id
        End Get
        Set(value As Integer)
            _Id = value
        End Set
    End Property

    ''' <summary>
    ''' Only the category is stored here, so the text stays empty and MessageId stays 0.
    ''' </summary>
    Public Sub New(ByVal messageType As SystemSettingsExtended.BookingMessage)

        m_Type = messageType

        If String.IsNullOrEmpty(mMessage) Then mMessage = String.Empty

    End Sub

    Public Sub New(ByVal msg As String, Optional ByVal id As Integer = 0)
        '
        ' Constructor for custom messages
        '
        m_Type = SystemSettingsExtended.BookingMessage.Custom
        MessageId = id
        mMessage = msg

    End Sub
    Public ReadOnly Property MessageType() As SystemSettingsExtended.BookingMessage
        Get

            Return m_Type

        End Get
    End Property

    Public ReadOnly Property Message() As String
        Get
            Return mMessage
        End Get
    End Property

    ''' <summary>
    ''' Each listed character is wrapped as ~~c~~ so that characters such as "$" are not read as
    ''' substitutions in a Regex.Replace replacement. "~" is not in the list, so the wrapping never
    ''' nests. The reverse pass restores the original characters.
    ''' </summary>
    Private Function SpecialCharacters(source As String, isReverse As Boolean) As String
        '''
        ''' some of special characters used as text and named variables
        '''
        Dim lst As String() = {".", "[", "!", "$", "+", "-", "\", "(", ")", "|", "^", "*"}
        For Each itm As String In lst
            If isReverse = True Then
                source = source.Replace(String.Format("~~{0}~~", itm), itm)
            Else
                source = source.Replace(itm, String.Format("~~{0}~~", itm))
            End If
        Next
        Return source
    End Function

    ''' <summary>
    ''' Each pass finds a whole-word occurrence of tagName inside a [...] section. It then replaces
    ''' the tag in that section and drops the brackets, or removes the whole section when ReplaceBy
    ''' is empty. With the tag NAME, "Hi [Dear NAME,] bye" becomes "Hi Dear Ann, bye" for "Ann", and
    ''' "Hi  bye" for "". Each pass removes at least one "[", so the loop ends. tagName is used as
    ''' pattern text, so its regex characters keep their meaning.
    ''' </summary>
    Public Sub TranslateField_New(ByVal tagName As String, ByVal ReplaceBy As String)
        Try
            Dim flag As Boolean = True

            Do While flag = True

                Dim ss As String = mMessage

                If ss.Length = 0 Then
                    Exit Sub 'Get out
                End If

                Dim m As System.Text.RegularExpressions.Match

                m = System.Text.RegularExpressions.Regex.Match(ss, String.Format("\b{0}\b", tagName))

                Dim tagPosition As Integer = -1

                If m.Success = True Then

                    tagPosition = m.Index
                    Dim strt As Integer = -1
                    Dim fin As Integer

                    ' Scanning left from the match, a "[" seen before any "]" means the tag sits
                    ' in an open section. A "]" seen first means it is outside one.
                    For n As Integer = tagPosition To 0 Step -1
                        If ss.Substring(n, 1) = "[" Then
                            strt = n
                            Exit For
                        End If
                        If ss.Substring(n, 1) = "]" Then
                            strt = -1
                            Exit For
                        End If
                    Next n

                    ' The first match lies outside brackets, so later matches are tried in order
                    ' until one falls inside a section. If none does, strt stays -1 and the loop
                    ' stops.
                    If strt = -1 Then

                        Dim collection As System.Text.RegularExpressions.MatchCollection
                        collection = System.Text.RegularExpressions.Regex.Matches(ss, String.Format("\b{0}\b", tagName))

                        If collection.Count > 0 Then

                            For i As Integer = 0 To collection.Count - 1
                                If collection(i).Index > tagPosition Then
                                    tagPosition = collection(i).Index
                                    strt = -1
                                    For n As Integer = tagPosition To 0 Step -1
                                        If ss.Substring(n, 1) = "[" Then
                                            strt = n
                                            Exit For
                                        End If
                                        If ss.Substring(n, 1) = "]" Then
                                            strt = -1
                                            Exit For
                                        End If
                                    Next n
                                    If strt >= 0 Then Exit For
                                End If
                            Next i

                        End If

                    End If

                    fin = -1
                    ' The search for the section's end starts at the chosen match, so the first
                    ' "]" found closes the same section.
                    For n As Integer = tagPosition To ss.Length - 1
                        If ss.Substring(n, 1) = "]" Then
                            fin = n
                            Exit For
                        End If
                    Next n

                    If strt >= 0 AndAlso fin >= 0 Then

                        Dim segment As String = ss.Substring(strt, fin - strt + 1)
                        If ReplaceBy <> "" Then
                            Dim str As String = SpecialCharacters(ReplaceBy, False)
                            Dim pattern As String = String.Format("\b{0}\b", tagName)
                            ' The replacement is limited to the segment, so occurrences of the tag
                            ' outside brackets stay as they are.
                            segment = Text.RegularExpressions.Regex.Replace(segment, pattern, str)
                            segment = SpecialCharacters(segment, True)
                            segment = segment.Replace("[", "")
                            segment = segment.Replace("]", "")
                        Else
                            segment = ""
                        End If

                        ' The message is rebuilt as prefix, rewritten section and suffix, then
                        ' stored, so the next pass searches the updated text.
                        Dim s As String = ss.Substring(0, strt)
                        s += segment
                        s += ss.Substring(fin + 1)

                        mMessage = s
                        flag = True

                    Else
                        flag = False
                    End If
                Else
                    flag = False
                End If

            Loop

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the text of the first message, in list order, whose category matches. A missing list
    ''' and a failed match both give an empty string.
    ''' </summary>
    Public Shared Function getMessageByType(ByVal type As SystemSettingsExtended.BookingMessage, ByVal msgs As Generic.List(Of BookingMessage)) As String
        If msgs Is Nothing Then Return ""
        For Each msg As BookingMessage In msgs
            If msg.MessageType = type Then Return msg.Message
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' Works like getMessageByType but matches on MessageId. Messages whose id was never set share
    ''' 0, so looking up 0 returns the first of them.
    ''' </summary>
    Public Shared Function getMessageById(ByVal id As Integer, ByVal msgs As Generic.List(Of BookingMessage)) As String
        If msgs Is Nothing Then Return ""
        For Each msg As BookingMessage In msgs
            If msg.MessageId = id Then Return msg.Message
        Next
        Return String.Empty
    End Function

End Class

End Namespace
