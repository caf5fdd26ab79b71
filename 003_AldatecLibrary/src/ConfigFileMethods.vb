' Keeps the application's XML settings file and the shared GlobalApp properties in step, for three
' parts of the file: connection elements, one user settings element and one application settings
' element. The instance methods each reload the file through ExistCreateAndLoadXMLDoc, make their
' changes, and most of them then save it back to the same path. LoadSettings fills
' GlobalApp.Connections and picks ActiveConnection, then reads the user values and then the
' application values. Connection strings are kept encrypted in the file: readConnections decrypts
' them for memory, and any plain-text string it finds is encrypted and written back. SaveSettings
' sends the in-memory user values and then the application values back through UpdateElementByTag.
Imports System.Xml
Imports System.Windows.Forms

Public Class ConfigFileMethods

  ''' <summary>
  ''' Parser used by every instance method; the two Shared functions cannot reach it, so
  ''' isValidConfigFile creates its own.
  ''' </summary>
  Private xmlParser As New XMLParser

  ''' <summary>
  ''' Fallbacks used by readUserSettings when the Width or Height element is empty or its text
  ''' cannot be converted to an integer.
  ''' </summary>
  Private ReadOnly defaultWidth As Integer = 800
  Private ReadOnly defaultHeight As Integer = 600


  ''' <summary>
  ''' Returns True only if the file loads as XML and holds at least one connection element; a
  ''' missing file, bad XML or any other exception gives False.
  ''' </summary>
  Public Shared Function isValidConfigFile(fileName As String) As Boolean
    Try
      Dim doc As New XmlDocument()
      doc.Load(fileName)

      Dim _xmlParser As New XMLParser
      Dim myElements = _xmlParser.findElements(doc, GlobalApp.XmlConnElementName)
      If myElements Is Nothing Then Return False
      Return myElements.Count > 0
    Catch ex As Exception
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Copies the text of the given file unchanged over the application's settings file, writing it
  ''' as UTF-8; nothing is validated here, and any IO failure returns False.
  ''' </summary>
  Public Shared Function useConfigFile(fileName As String) As Boolean
    Try

      Dim content = System.IO.File.ReadAllText(fileName)

      Dim targetConfigFile As String = IO.Path.Combine(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)
      IO.File.WriteAllText(targetConfigFile, content, System.Text.Encoding.UTF8)

      Return True

    Catch ex As Exception
      Return False
    End Try

  End Function

  ''' <summary>
  ''' Each reader reloads the file on its own, so they do not share a document between them.
  ''' </summary>
  Public Sub LoadSettings()
    readConnections()
    readUserSettings()
    readApplicationSettings()
  End Sub

  ''' <summary>
  ''' Re-reads only the connections; an ActiveConnection that is already set is kept, because
  ''' readConnections only picks one when none is active.
  ''' </summary>
  Public Sub ReloadConnections()
    readConnections()
  End Sub

  Private Function readConnections() As Boolean

    ' Clearing first keeps a reload from adding every connection a second time.
    If (GlobalApp.Connections IsNot Nothing) Then
      GlobalApp.Connections.Clear()
    End If
    Dim connectionstring As String

    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    Dim docModified As Boolean = False

    Dim myElements = xmlParser.findElements(doc, GlobalApp.XmlConnElementName)
    For Each ele As XmlElement In myElements

      connectionstring = ele.InnerText
      ' if connection string contains "Data Source" - then it has not encrypted values inside-
      ' we neet to encrypt it and overwrite the connectionstring in settings and in new connstring
      If connectionstring.ToLower().Contains("data source") OrElse
         connectionstring.ToLower().Contains("initial catalog") Then
        ' Plain-text string: the file gets the encrypted form, while the local variable keeps the
        ' plain text for the in-memory connection.
        ele.FirstChild.InnerText = Utils.EncryptString128Bit(connectionstring)
        docModified = True
      Else
        ' Strings without those markers are taken as already encrypted.
        connectionstring = Utils.DecryptString128Bit(connectionstring)
      End If

      ' Check if conn string has connection timeout  - if not - we need to update it
      If Not hasPart(connectionstring, "Connection Timeout") Then
        ' Example: "Data Source=x;Initial Catalog=y" becomes "Data Source=x;Initial
        ' Catalog=y;Connection Timeout=120"; a string already ending in ";" has "Connection
        ' Timeout=120" appended with no extra separator.
        connectionstring = connectionstring.Trim()
        If Not connectionstring.EndsWith(";") Then
          connectionstring = connectionstring + ";Connection Timeout=120"
        Else
          connectionstring = connectionstring + "Connection Timeout=120"
        End If

        ' Overwrites any value written at the encryption step above, so the stored text includes
        ' the added timeout.
        ele.FirstChild.InnerText = Utils.EncryptString128Bit(connectionstring)
        docModified = True
      End If

      Dim cnn As New M365Connection
      cnn.ConnectionString = connectionstring
      cnn.ClientID = ele.GetAttribute("ClientId")
      ' The attribute holds the text written by addConnection or saveActiveConnection
      ' ("True"/"true"/"false"), which CBool converts back.
      cnn.isSelected = CBool(ele.GetAttribute("isSelected"))
      GlobalApp.Connections.Add(cnn)
    Next

    ' The file is rewritten only when an element was encrypted or gained a timeout.
    If docModified Then
      doc.Save(GlobalApp.XmlConnectionFilePath() & System.IO.Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)
    End If

    ' A connection flagged isSelected is preferred, and the first flagged one wins; only when none
    ' is flagged is index 0 used.
    If GlobalApp.Connections.Count > 0 AndAlso GlobalApp.ActiveConnection Is Nothing Then
      ' if we have not an active connection yet -> use the first from the list (which is the first from connfile)

      For Each cnn As M365Connection In GlobalApp.Connections
        If cnn.isSelected Then
          GlobalApp.ActiveConnection = cnn
          Exit For
        End If
      Next
      If GlobalApp.ActiveConnection Is Nothing Then
        GlobalApp.ActiveConnection = GlobalApp.Connections(0)
      End If
    End If

  End Function

  ''' <summary>
  ''' This is a case-insensitive prefix test on each ';'-separated segment. A segment matches only
  ''' if, after leading whitespace, it begins with checkpart.
  ''' </summary>
  Private Function hasPart(cnn As String, checkpart As String) As Boolean
    ' Example: for "Data Source=x; connection timeout=30" the segment " connection timeout=30"
    ' matches after trimming, so no timeout is added.
    Dim part() As String = cnn.Split(New Char() {";"c})

    For Each p As String In part
      If p.TrimStart().StartsWith(checkpart, System.StringComparison.OrdinalIgnoreCase) Then
        Return True
      End If
    Next
    Return False
  End Function

  ''' <summary>
  ''' Only the first user settings element is read. Child names are compared in lower case, and
  ''' unknown children are ignored. Returns True when the element exists; otherwise it asks the
  ''' parser to create default content and returns False, leaving the GlobalApp values unchanged.
  ''' </summary>
  Private Function readUserSettings() As Boolean


    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    Dim myElements = xmlParser.findElements(doc, GlobalApp.XmlUserSettingsElementName)
    Dim myElement As XmlElement = Nothing
    If myElements.Count > 0 Then
      myElement = myElements(0)
    End If

    Dim strName As String = String.Empty
    Dim strChildName As String = String.Empty

    If myElement IsNot Nothing Then

      Dim nChildCount As Integer = myElement.ChildNodes.Count - 1
      For i As Integer = 0 To nChildCount

        strChildName = myElement.ChildNodes(i).Name.ToLower

        Select Case (strChildName)
          Case "username"
            GlobalApp.UsUsername = myElement.ChildNodes(i).InnerText
          Case "windowstate"
            ' An empty WindowState is stored as "Normal".
            If (String.IsNullOrEmpty(myElement.ChildNodes(i).InnerText)) Then
              GlobalApp.UsWindowState = "Normal"
            Else
              GlobalApp.UsWindowState = myElement.ChildNodes(i).InnerText
            End If
          Case "width"
            If (String.IsNullOrEmpty(myElement.ChildNodes(i).InnerText)) Then
              GlobalApp.UsWidth = defaultWidth
            Else
              ' Text that CInt cannot convert, such as "abc", falls back to 800; a decimal such as
              ' "1024.6" is rounded to 1025.
              Try
                GlobalApp.UsWidth = CInt(myElement.ChildNodes(i).InnerText)
              Catch ex As Exception
                GlobalApp.UsWidth = defaultWidth
              End Try
            End If
          Case "height"
            If (String.IsNullOrEmpty(myElement.ChildNodes(i).InnerText)) Then
              GlobalApp.UsHeight = defaultHeight
            Else
              Try
                GlobalApp.UsHeight = CInt(myElement.ChildNodes(i).InnerText)
              Catch ex As Exception
                GlobalApp.UsHeight = defaultHeight
              End Try
            End If
        End Select
      Next
      Return True
    Else
      ' Element Not Found
      xmlParser.CreateDefaultUserSettingsElement(doc)
      Return False
    End If
  End Function

  ''' <summary>
  ''' Follows the same pattern as readUserSettings: the first element only, lower-case child names,
  ''' and a default element created with a False result when the element is missing.
  ''' </summary>
  Public Function readApplicationSettings() As Boolean

    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)
    Dim myElements = xmlParser.findElements(doc, GlobalApp.XmlApplicationSettingsElementName)
    Dim myElement As XmlElement = Nothing
    If myElements.Count > 0 Then
      myElement = myElements(0)
    End If

    Dim strName As String = String.Empty
    Dim strChildName As String = String.Empty

    If myElement IsNot Nothing Then

      Dim nChildCount As Integer = myElement.ChildNodes.Count - 1
      For i As Integer = 0 To nChildCount

        strChildName = myElement.ChildNodes(i).Name.ToLower

        Select Case (strChildName)
          Case "licensee"
            GlobalApp.ConnLicensee = myElement.ChildNodes(i).InnerText
          Case "logdirectory"
            GlobalApp.LogDirectory = myElement.ChildNodes(i).InnerText
          Case "operationtype"
            GlobalApp.ConnOperationType = myElement.ChildNodes(i).InnerText
          Case "senderror"
            ' On success TryParse has already written the value into GlobalApp.AppsSendError, so
            ' the Then branch is empty; empty or unparsable text such as "yes" or "1" sets False.
            If Not String.IsNullOrEmpty(myElement.ChildNodes(i).InnerText) AndAlso
               Boolean.TryParse(myElement.ChildNodes(i).InnerText, GlobalApp.AppsSendError) Then
            Else
              GlobalApp.AppsSendError = False
            End If
          Case "senderrortoemail"
            GlobalApp.AppsSendErrorToEmail = myElement.ChildNodes(i).InnerText
        End Select
      Next
      Return True
    Else
      ' Element Not Found
      xmlParser.CreateDefaultApplicationSettingsElement(doc)
      Return False
    End If
  End Function

  ''' <summary>
  ''' Returns True in every case; the results of the two save calls are not checked.
  ''' </summary>
  Public Function SaveSettings() As Boolean
    saveUserSettings()
    saveAppSettings()
    Return True
  End Function


#Region "Connection Elements"

  ''' <summary>
  ''' Builds an element with ClientId and isSelected attributes and a single connectionString child.
  ''' readConnections and updateConnection rely on that child being FirstChild. The Boolean
  ''' isSelected is stored in its string form, and no check is made for a duplicate ClientId.
  ''' </summary>
  Public Sub addConnection(cnn As M365Connection)

    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    Dim nodeRoot As XmlElement = doc.DocumentElement
    Dim xmlConnection As XmlElement = doc.CreateElement(GlobalApp.XmlConnElementName)
    xmlConnection.SetAttribute("ClientId", cnn.ClientID)
    xmlConnection.SetAttribute("isSelected", cnn.isSelected)

    Dim xmlCDataSection As XmlElement = doc.CreateElement("connectionString")
    xmlCDataSection.InnerText = Utils.EncryptString128Bit(cnn.ConnectionString)
    xmlConnection.AppendChild(xmlCDataSection)


    nodeRoot.AppendChild(xmlConnection)

    doc.Save(GlobalApp.XmlConnectionFilePath() & System.IO.Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)
  End Sub

  ''' <summary>
  ''' Only the first element whose ClientId equals oldClientID is changed, and its isSelected is
  ''' left as it is; if none matches, the file is saved unchanged.
  ''' </summary>
  Public Sub updateConnection(cnn As M365Connection, oldClientID As String)

    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    Dim myElements As List(Of XmlElement) = xmlParser.findElements(doc, GlobalApp.XmlConnElementName)

    For Each ele As XmlElement In myElements
      If ele.GetAttribute("ClientId") = oldClientID Then
        ele.SetAttribute("ClientId", cnn.ClientID)
        ele.FirstChild.InnerText = Utils.EncryptString128Bit(cnn.ConnectionString)

        Exit For
      End If
    Next

    doc.Save(GlobalApp.XmlConnectionFilePath() & System.IO.Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)

  End Sub

  ''' <summary>
  ''' Removes only the first matching element from the file; GlobalApp.Connections is not touched
  ''' here, and ReloadConnections re-reads the file.
  ''' </summary>
  Public Sub deleteConnection(cnn As M365Connection)

    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    Dim myElements As List(Of XmlElement) = xmlParser.findElements(doc, GlobalApp.XmlConnElementName)

    Dim xmlRoot As XmlElement = doc.DocumentElement

    For Each ele As XmlElement In myElements
      If ele.GetAttribute("ClientId") = cnn.ClientID Then
        xmlRoot.RemoveChild(ele)
        Exit For
      End If
    Next

    doc.Save(GlobalApp.XmlConnectionFilePath() & System.IO.Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)

  End Sub

  ''' <summary>
  ''' Every connection element is rewritten: matching ClientIds become "true" and all others
  ''' "false", so the next readConnections picks this connection as active.
  ''' </summary>
  Public Sub saveActiveConnection(cnn As M365Connection)

    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    Dim myElements As List(Of XmlElement) = xmlParser.findElements(doc, GlobalApp.XmlConnElementName)

    For Each ele As XmlElement In myElements
      If ele.GetAttribute("ClientId") = cnn.ClientID Then
        ele.SetAttribute("isSelected", "true")
      Else
        ele.SetAttribute("isSelected", "false")
      End If
    Next

    doc.Save(GlobalApp.XmlConnectionFilePath() & System.IO.Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)
  End Sub

#End Region

#Region "UserSettings Element"

  ''' <summary>
  ''' Each value is written only when it is non-empty; Width and Height ToString never return an
  ''' empty string, so those two are written every time.
  ''' </summary>
  Public Function saveUserSettings() As Boolean

    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    If (Not String.IsNullOrEmpty(GlobalApp.UsUsername)) Then
      xmlParser.UpdateElementByTag(doc, GlobalApp.XmlUserSettingsElementName, "Username", GlobalApp.UsUsername)
    End If
    If (Not String.IsNullOrEmpty(GlobalApp.UsWindowState)) Then
      xmlParser.UpdateElementByTag(doc, GlobalApp.XmlUserSettingsElementName, "WindowState", GlobalApp.UsWindowState)
    End If
    If (Not String.IsNullOrEmpty(GlobalApp.UsWidth.ToString())) Then
      xmlParser.UpdateElementByTag(doc, GlobalApp.XmlUserSettingsElementName, "Width", GlobalApp.UsWidth.ToString())
    End If
    If (Not String.IsNullOrEmpty(GlobalApp.UsHeight.ToString())) Then
      xmlParser.UpdateElementByTag(doc, GlobalApp.XmlUserSettingsElementName, "Height", GlobalApp.UsHeight.ToString())
    End If

    Return True
  End Function

#End Region

#Region "ApplicationSettings Element"


  ''' <summary>
  ''' The element is updated only when GlobalApp.ConnLicensee already holds a value, since the check
  ''' reads that field and not the argument; the file is saved and the in-memory value set to the
  ''' argument in every case.
  ''' </summary>
  Public Sub saveConnLicensee(Licensee As String)

    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    If (Not String.IsNullOrEmpty(GlobalApp.ConnLicensee)) Then
      xmlParser.UpdateElementByTag(doc, GlobalApp.XmlApplicationSettingsElementName, "Licensee", Licensee)
    End If

    doc.Save(GlobalApp.XmlConnectionFilePath() & System.IO.Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)
    GlobalApp.ConnLicensee = Licensee

  End Sub

  Public Function saveAppSettings() As Boolean

    Dim doc As XmlDocument = xmlParser.ExistCreateAndLoadXMLDoc(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    If (Not String.IsNullOrEmpty(GlobalApp.ConnLicensee)) Then
      xmlParser.UpdateElementByTag(doc, GlobalApp.XmlApplicationSettingsElementName, "Licensee", GlobalApp.ConnLicensee)
    End If

    If (Not String.IsNullOrEmpty(GlobalApp.LogDirectory)) Then
      xmlParser.UpdateElementByTag(doc, GlobalApp.XmlApplicationSettingsElementName, "LogDirectory", GlobalApp.LogDirectory)
    End If

    ' The Boolean is converted to "True" or "False" before the test, which is never empty, so
    ' SendError is written every time.
    If (Not String.IsNullOrEmpty(GlobalApp.AppsSendError)) Then
      xmlParser.UpdateElementByTag(doc, GlobalApp.XmlApplicationSettingsElementName, "SendError", GlobalApp.AppsSendError.ToString())
    End If

    ' Written with no emptiness check, so an empty address is also stored.
    xmlParser.UpdateElementByTag(doc, GlobalApp.XmlApplicationSettingsElementName, "SendErrorToEmail", (GlobalApp.AppsSendErrorToEmail))

    Return True

  End Function

#End Region

End Class
