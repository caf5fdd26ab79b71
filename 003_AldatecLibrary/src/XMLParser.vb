Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Windows.Forms

Public Class XMLParser

    ''' <summary>
    ''' If XML file existed, return xml doc. Otherwise, create a new one and return
    ''' </summary>
    ''' <param name="FilePath"></param>
    ''' <param name="FileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExistCreateAndLoadXMLDoc(ByVal FilePath As String, ByVal FileName As String) As XmlDocument
        ' Returns Nothing when the file can be neither created nor loaded. A load failure also
        ' shows a message box, so callers must check for Nothing and this must run where a dialog
        ' can appear.
        Dim xmlDoc As New XmlDocument

        ' A new file holds only the declaration and an empty root, so the caller still has to add
        ' the settings elements.
        If Not ExistXMLFile(FilePath, FileName) Then
            If Not CreateXMLFile(FilePath, FileName) Then
                Return Nothing
            End If
        End If

        Try

            xmlDoc.Load(FilePath & Path.DirectorySeparatorChar & FileName)
            Return xmlDoc

        Catch ex As Exception
            MessageBox.Show("Error on loading the xml" & ex.Message, "XML Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End Try

    End Function

    Private Function ExistXMLFile(ByVal FilePath As String, ByVal FileName As String) As Boolean
        Return File.Exists(FilePath & Path.DirectorySeparatorChar & FileName)
    End Function
    ''' <summary>
    ''' Writes a file holding the declaration and an empty GlobalApp.XmlRootElement root. Returns
    ''' False only when the save fails.
    ''' </summary>
    Private Function CreateXMLFile(ByVal FilePath As String, ByVal FileName As String) As Boolean

        Dim xmlDoc As New XmlDocument

        'add declaration the top line - eg <?xml version="1.0" standalone="yes"?>
        Dim xmlDecl As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "", "yes")
        Dim lineBreak As String = ""

        xmlDoc.PrependChild(xmlDecl)

        'add the root element - eg <instances>
        Dim nodeReel As Xml.XmlElement = xmlDoc.CreateElement(GlobalApp.XmlRootElement)
        xmlDoc.AppendChild(nodeReel)

        ' This sits outside the Try, so an error creating the directory reaches the caller instead
        ' of becoming False.
        If Not Directory.Exists(FilePath) Then
            Directory.CreateDirectory(FilePath)
        End If

        Try
            xmlDoc.Save(FilePath & Path.DirectorySeparatorChar & FileName)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function CreateXMLDocument(ByVal rootElementName As String) As XmlDocument
        Dim xmlDoc As New XmlDocument
        Dim xmlDecl As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "", "yes")

        xmlDoc.PrependChild(xmlDecl)
        Dim nodeReel As Xml.XmlElement = xmlDoc.CreateElement(rootElementName)
        xmlDoc.AppendChild(nodeReel)

        Return xmlDoc
    End Function

    ''' <summary>
    ''' GetElementsByTagName matches descendants at any depth, in document order, and no match gives
    ''' an empty list. A document without a root element throws.
    ''' </summary>
    Public Function findElements(ByVal xmlDoc As XmlDocument, ByVal elementName As String) As List(Of XmlElement)

        Dim xeElementList As New List(Of XmlElement)
        Dim ndDocumentElement As XmlElement = xmlDoc.DocumentElement
        Dim xeNewElement As XmlElement = Nothing
        Dim xndlElementList As XmlNodeList = ndDocumentElement.GetElementsByTagName(elementName)

        For Each xndElements As XmlElement In xndlElementList
            If xndElements.GetType() Is GetType(XmlElement) Then
                xeNewElement = xndElements
                xeElementList.Add(xeNewElement)
            End If
        Next

        Return xeElementList

    End Function

    ''' <summary>
    ''' Only the first element named elementName is handled, and False is returned only when none
    ''' exists. Otherwise the document is saved to the GlobalApp connection file, whatever file it
    ''' was loaded from, and save errors are not caught.
    ''' </summary>
    Public Function UpdateElementByTag(ByRef xmlDoc As XmlDocument, ByVal elementName As String, _
                                       ByVal elementPropertyName As String, ByVal newValue As String) As Boolean

        Dim xeElementList As XmlElement = Nothing

        Dim ndDocumentElement As XmlElement = xmlDoc.DocumentElement
        Dim xeNewElement As XmlElement = Nothing
        Dim xndlElementList As XmlNodeList = ndDocumentElement.GetElementsByTagName(elementName)

        For Each xndElements As XmlElement In xndlElementList
            If xndElements.GetType() Is GetType(XmlElement) Then
                xeNewElement = xndElements

                ' elementPropertyName is evaluated as an XPath relative to the element, so a plain
                ' name matches only its direct children.
                Dim xndlChildNodelist As XmlNodeList = xeNewElement.SelectNodes(elementPropertyName)
                For Each xndChild As XmlNode In xndlChildNodelist
                    ' Only the first matching child is examined, and equal text returns True
                    ' without saving. CompareTo uses the current culture's comparison.
                    If xndChild.InnerText.CompareTo(newValue) <> 0 Then
                        xndChild.InnerText = newValue
                        xmlDoc.Save(GlobalApp.XmlConnectionFilePath & Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)
                        Return True
                    Else
                        Return True
                    End If
                Next

                'Add new - value need to add to the instance element
                AddElement(xmlDoc, xeNewElement, elementPropertyName, newValue)
                ' Reached only when the element has no child of that name, so the AddElement call
                ' above creates it before this save.
                xmlDoc.Save(GlobalApp.XmlConnectionFilePath & Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Each call appends another settings element. Calling it on a document that already has one
    ''' leaves two, and UpdateElementByTag edits only the first.
    ''' </summary>
    Public Function CreateDefaultUserSettingsElement(ByRef xmlDoc As XmlDocument) As Boolean
        'get the root element - eg <instances>
        Dim nodeReel As Xml.XmlElement = xmlDoc.DocumentElement
        Dim nodeUserSettings As XmlElement = xmlDoc.CreateElement(GlobalApp.XmlUserSettingsElementName)

        nodeReel.AppendChild(nodeUserSettings)
        ' Appending the same node again only moves it to the end of the root, so no second copy is
        ' made.
        Try
            'Add user setting element
            xmlDoc.DocumentElement.AppendChild(nodeUserSettings)

            AddElement(xmlDoc, nodeUserSettings, "Username", "demo")
            AddElement(xmlDoc, nodeUserSettings, "WindowState", "Maximized")
            AddElement(xmlDoc, nodeUserSettings, "Width", "1296")
            AddElement(xmlDoc, nodeUserSettings, "Height", "744")
            AddElement(xmlDoc, nodeUserSettings, "DisplayName", "EMS Demo User")
            AddElement(xmlDoc, nodeUserSettings, "SMSMobileNumber", String.Empty)
            AddElement(xmlDoc, nodeUserSettings, "RememberLogin", "False")


            xmlDoc.Save(GlobalApp.XmlConnectionFilePath & Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same shape as the user settings, so each call appends a fresh element and saves to the
    ''' GlobalApp connection file.
    ''' </summary>
    Public Function CreateDefaultApplicationSettingsElement(ByRef xmlDoc As XmlDocument) As Boolean
        'get the root element - eg <instances>
        Dim nodeReel As Xml.XmlElement = xmlDoc.DocumentElement
        Dim nodeApplicationSettings As XmlElement = xmlDoc.CreateElement(GlobalApp.XmlApplicationSettingsElementName)

        nodeReel.AppendChild(nodeApplicationSettings)
        Try
            'Add application setting element
            xmlDoc.DocumentElement.AppendChild(nodeApplicationSettings)
            AddElement(xmlDoc, nodeApplicationSettings, "EMSUpdateURL", "http://ems.example/app/")
            AddElement(xmlDoc, nodeApplicationSettings, "ServiceLogDirectory", "C:\EMS\Logs")

            'Email settings
            AddElement(xmlDoc, nodeApplicationSettings, "FromEmailAddress", String.Empty)
            AddElement(xmlDoc, nodeApplicationSettings, "SendToEmailAddress", String.Empty)
            AddElement(xmlDoc, nodeApplicationSettings, "SMTPServerName", String.Empty)
            AddElement(xmlDoc, nodeApplicationSettings, "SMTPServerPort", String.Empty)
            AddElement(xmlDoc, nodeApplicationSettings, "SMTPIsAuthenticated", String.Empty)
            AddElement(xmlDoc, nodeApplicationSettings, "SMTPUseSSL", String.Empty)
            AddElement(xmlDoc, nodeApplicationSettings, "SMTPBCCCustomer", String.Empty)
            AddElement(xmlDoc, nodeApplicationSettings, "SendError", String.Empty)
            AddElement(xmlDoc, nodeApplicationSettings, "SendErrorToEmail", String.Empty)

            xmlDoc.Save(GlobalApp.XmlConnectionFilePath & Path.DirectorySeparatorChar & GlobalApp.XmlConnectionFileName)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Always appends a new child. An existing element with the same tag is left in place, so
    ''' repeated calls create siblings.
    ''' </summary>
    Public Function AddElement(ByRef xmlDoc As XmlDocument, ByVal nodeParent As XmlElement, ByVal strTag As String, ByVal strValue As String) As Boolean
        Dim elementtag As XmlElement = xmlDoc.CreateElement(strTag)
        Dim elementtagValue As XmlText = xmlDoc.CreateTextNode(strValue)

        nodeParent.AppendChild(elementtag)
        elementtag.AppendChild(elementtagValue)
    End Function

    ''' <summary>
    ''' Returns String.Empty when the text is empty or not well-formed XML, so a failure looks the
    ''' same as empty input.
    ''' </summary>
    Public Function IndentXMLString(ByVal xml As String) As String
        Dim outXml As String = String.Empty
        Dim ms As New MemoryStream()
        Dim tw As New XmlTextWriter(ms, Encoding.Unicode)
        Dim doc As New XmlDocument()

        Try
            ' Load the unformatted XML text string into an instance 
            ' of the XML Document Object Model (DOM)
            doc.LoadXml(xml)

            ' Set the formatting property of the XML Text Writer to indented
            ' the text writer is where the indenting will be performed
            tw.Formatting = Formatting.Indented

            ' write dom xml to the text writer
            doc.WriteContentTo(tw)

            ' flush the text writer
            tw.Flush()

            ' at this point ms holds the formatted xml text
            ' set the stream position to the beginning of the stream
            ms.Seek(0, SeekOrigin.Begin)

            ' put the stream into a stream reader for easy access
            Dim sr As New StreamReader(ms)

            ' read the stream as a string and write the string to the output
            outXml = sr.ReadToEnd()
            Return outXml
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' On failure the unindented InnerXml is returned instead of an empty string.
    ''' </summary>
    Public Function IndentXMLString(ByVal doc As XmlDocument) As String
        Dim outXml As String = String.Empty
        Dim ms As New MemoryStream()
        Dim tw As New XmlTextWriter(ms, Encoding.Unicode)

        Try
            ' Set the formatting property of the XML Text Writer to indented
            ' the text writer is where the indenting will be performed
            tw.Formatting = Formatting.Indented

            ' write dom xml to the text writer
            doc.WriteContentTo(tw)

            ' flush the text writer
            tw.Flush()

            ' at this point ms holds the formatted xml text
            ' set the stream position to the beginning of the stream
            ms.Seek(0, SeekOrigin.Begin)

            ' put the stream into a stream reader for easy access
            Dim sr As New StreamReader(ms)

            ' read the stream as a string and write the string to the output
            outXml = sr.ReadToEnd()
            Return outXml
        Catch ex As Exception
            ' return the original string
            Return doc.InnerXml
        End Try
    End Function
End Class
