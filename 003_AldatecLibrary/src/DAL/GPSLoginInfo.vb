' Holds the GPS provider login (provider id, user name, password, application id, tokens and token
' expiry) that is stored as an XML fragment in the SystemSetting GPSIntegration column. getInfo
' parses that fragment from the first system setting into a new instance, getGPSXML writes an
' instance back out under the same element names, and Save stores that XML in the column. Element
' names are the names of the SystemSettingsExtended.GPSIntegration enum members, so renaming a
' member changes the stored format, and values already saved under the old name are no longer
' read.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports System.Xml

Namespace DAL
Public Class GPSLoginInfo

    ''' <summary>
    ''' Track365 also needs an AppID that is numeric and above zero: "12" passes, while "0" or "abc"
    ''' fails. Every provider needs a UserName and a Password; VB's = treats Nothing as equal to "",
    ''' so a null value fails too.
    ''' </summary>
    Public ReadOnly Property isGPSOK As Boolean
        Get
            If Me.ProviderID = GPSProvider.GPSProviderType.Track365 Then
                If Not IsNumeric(Me.AppID) OrElse CDbl(Me.AppID) <= 0 Then Return False
            End If

            If UserName = "" Then Return False
            If Password = "" Then Return False

            Return True


        End Get
    End Property
    ''' <summary>
    ''' Strings start as "" and ProviderID as 0, so an instance that was never loaded fails isGPSOK;
    ''' ValidTo starts unset.
    ''' </summary>
    Private m_App As String = ""
    Private m_ProviderID As Integer = 0
    Private m_UserName As String = ""
    Private m_Password As String = ""
    Private mToken As String = ""
    Private mRefreshToken As String = ""
    Private mValidTo As Date?


    ''' <summary>
    ''' Always returns an instance. Any error in the lookup or the parsing is swallowed, keeping the
    ''' fields read so far and the defaults for the rest. Unknown elements are ignored, and a
    ''' provider id that is not an integer leaves ProviderID at 0.
    ''' </summary>
    Public Shared Function getInfo() As GPSLoginInfo
        Dim info As New GPSLoginInfo
        Try
            Dim settings As SystemSetting = SystemSetting.getFirstSetting()
            If settings IsNot Nothing Then
                If settings.GPSIntegration IsNot Nothing Then
                    If settings.GPSIntegration.Length > 0 Then

                        Dim oXMLDocument As XmlDocument = New XmlDocument()
                        oXMLDocument.LoadXml(settings.GPSIntegration)
                        ' Only the children of the first GPSIntegration element are read. If there
                        ' is no such element, Item(0) is Nothing, the loop throws, and the Catch
                        ' returns the defaults.
                        For Each node As XmlNode In oXMLDocument.GetElementsByTagName("GPSIntegration").Item(0).ChildNodes

                            If node.Name = SystemSettingsExtended.GPSIntegration.GPSProviderID.ToString Then
                                Dim proID As Integer
                                If Not String.IsNullOrEmpty(node.InnerText) AndAlso Integer.TryParse(node.InnerText, proID) Then info.ProviderID = proID


                            ElseIf node.Name = SystemSettingsExtended.GPSIntegration.Username.ToString Then
                                info.UserName = node.InnerText
                            ElseIf node.Name = SystemSettingsExtended.GPSIntegration.Password.ToString Then
                                info.Password = node.InnerText
                            ElseIf node.Name = SystemSettingsExtended.GPSIntegration.ApplicationID.ToString Then
                                info.AppID = node.InnerText
                            ElseIf node.Name = SystemSettingsExtended.GPSIntegration.Token.ToString Then
                                info.Token = node.InnerText
                            ElseIf node.Name = SystemSettingsExtended.GPSIntegration.RefershToken.ToString Then
                                info.RefreshToken = node.InnerText
                            ElseIf node.Name = SystemSettingsExtended.GPSIntegration.ValidTo.ToString Then
                                Dim noValidTo As Date? = Nothing
                                Dim newValidTo As Date

                                ' Parsed with the current culture, which also governs the month
                                ' abbreviation that getGPSXML writes. An empty or unparsable value
                                ' clears ValidTo.
                                If Date.TryParse(node.InnerText, newValidTo) Then
                                    info.ValidTo = newValidTo

                                Else
                                    info.ValidTo = Nothing
                                End If

                            End If
                        Next

                    End If
                End If
            End If
        Catch ex As Exception

        End Try


        Return info
    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns Object. It returns False after a successful
    ''' update and rethrows any error. The UPDATE has no WHERE clause, so every SystemSetting row
    ''' receives the same XML.
    ''' </summary>
    Public Shared Function Save(loginInfo As GPSLoginInfo)
        Try
            Dim xml = getGPSXML(loginInfo)

            Dim param(0) As SqlParameter
            param(0) = New SqlParameter("@GPSIntegration", SqlDbType.NVarChar)
            param(0).Direction = ParameterDirection.Input
            param(0).Value = xml
            SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "update SystemSetting set GPSIntegration = @GPSIntegration", param)
        Catch ex As Exception
            Throw ex
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Elements are written in a fixed order under a GPSIntegration root that is never attached to
    ''' doc; getInfo matches them by name, so the order does not matter when reading.
    ''' WebServiceAPIAddress is always written empty, and getInfo does not read it.
    ''' </summary>
    Public Shared Function getGPSXML(loginInfo As GPSLoginInfo) As String
        Try
            Dim doc As New XmlDocument
            Dim rootNode As XmlNode = doc.CreateElement("GPSIntegration")
            Dim xmlProID As XmlNode = doc.CreateNode(XmlNodeType.Element, SystemSettingsExtended.GPSIntegration.GPSProviderID.ToString, String.Empty)
            ' The integer is converted implicitly to its decimal text, which getInfo reads back
            ' with Integer.TryParse.
            xmlProID.InnerText = loginInfo.ProviderID

            Dim xmlUsername As XmlNode = doc.CreateNode(XmlNodeType.Element, SystemSettingsExtended.GPSIntegration.Username.ToString, String.Empty)
            xmlUsername.InnerText = loginInfo.UserName
            Dim xmlPassword As XmlNode = doc.CreateNode(XmlNodeType.Element, SystemSettingsExtended.GPSIntegration.Password.ToString, String.Empty)
            xmlPassword.InnerText = loginInfo.Password
            Dim xmlAPI As XmlNode = doc.CreateNode(XmlNodeType.Element, SystemSettingsExtended.GPSIntegration.WebServiceAPIAddress.ToString, String.Empty)
            Dim xmlAppID As XmlNode = doc.CreateNode(XmlNodeType.Element, SystemSettingsExtended.GPSIntegration.ApplicationID.ToString, String.Empty)
            xmlAppID.InnerText = loginInfo.AppID

            Dim xmlToken As XmlNode = doc.CreateNode(XmlNodeType.Element, SystemSettingsExtended.GPSIntegration.Token.ToString, String.Empty)
            xmlToken.InnerText = loginInfo.Token

            Dim xmlRefresh As XmlNode = doc.CreateNode(XmlNodeType.Element, SystemSettingsExtended.GPSIntegration.RefershToken.ToString, String.Empty)
            xmlRefresh.InnerText = loginInfo.RefreshToken

            Dim xmlValidTo As XmlNode = doc.CreateNode(XmlNodeType.Element, SystemSettingsExtended.GPSIntegration.ValidTo.ToString, String.Empty)
            If loginInfo.ValidTo IsNot Nothing AndAlso loginInfo.ValidTo.HasValue Then
                ' Written as a month abbreviation, day, four-digit year and a 24-hour time, a form
                ' that Date.TryParse in getInfo can read back under the same culture.
                xmlValidTo.InnerText = String.Format("{0:MMM-dd-yyyy HH:mm:ss}", loginInfo.ValidTo)
            Else
                ' An unset ValidTo becomes an empty element, which getInfo reads back as Nothing.
                xmlValidTo.InnerText = ""
            End If
            rootNode.AppendChild(xmlProID)
            rootNode.AppendChild(xmlUsername)
            rootNode.AppendChild(xmlPassword)
            rootNode.AppendChild(xmlAPI)
            rootNode.AppendChild(xmlAppID)
            rootNode.AppendChild(xmlToken)
            rootNode.AppendChild(xmlRefresh)
            rootNode.AppendChild(xmlValidTo)


            Return rootNode.OuterXml
        Catch ex As Exception
            Throw ex
        End Try


    End Function


    Public Property AppID As String
        Get
            Return m_App
        End Get
        Set(ByVal Value As String)
            m_App = Value
        End Set
    End Property


    Public Property ProviderID As Integer
        Get
            Return m_ProviderID
        End Get
        Set(ByVal Value As Integer)
            m_ProviderID = Value
        End Set
    End Property


    Public Property UserName As String
        Get
            Return m_UserName
        End Get
        Set(ByVal Value As String)
            m_UserName = Value
        End Set
    End Property


    Public Property Password As String
        Get
            Return m_Password
        End Get
        Set(ByVal Value As String)
            m_Password = Value
        End Set
    End Property

    Public Property Token As String
        Get
            Return mToken
        End Get
        Set(ByVal Value As String)
            mToken = Value
        End Set
    End Property

    Public Property RefreshToken As String
        Get
            Return mRefreshToken
        End Get
        Set(ByVal Value As String)
            mRefreshToken = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing when no expiry was stored or the stored text could not be parsed.
    ''' </summary>
    Public Property ValidTo As Date?
        Get
            Return mValidTo
        End Get
        Set(ByVal Value As Date?)
            mValidTo = Value
        End Set
    End Property



End Class
End Namespace
