' Holds the outgoing-mail settings and moves them between the SMTPSetting table, an XML config
' file and per-user credentials. getSMTPSetting is the entry point: it reads the first table row,
' or, when the table is empty, builds the settings from the config file and writes them back
' through Save so later calls use the table. On both paths the sending user name and password
' start from the stored defaults (or stay empty on the file path). They are replaced by the SMTP
' credentials of the user in SentFromUserId when that user has them. getAuthenticatedAccount reads
' a single column from the same table.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml
Namespace DAL

    Public Class SMTPSetting
        Private mServerName As String
        Private mPort As Integer
        Private mBCCCustomer As Boolean
        Private mBCCCustomerContact As Boolean
        Private misAuthenticated As Boolean
        ''' <summary>
        ''' Id of the user whose own SMTP credentials replace the defaults when settings are loaded;
        ''' 0 means no such user.
        ''' </summary>
        Private mSentFromUserId As Integer
        Private mUserName As String
        Private mPassword As String
        Private mSentFromDocketUserId As Integer
        Private mSentFromWHSUserId As Integer
        Private mInvoicingUserId As Integer
        Private mUseOAuth2 As Boolean
        Public Property tenantID As String
        Public Property clientId As String
        Public Property ClientSecret As String
        ''' <summary>
        ''' SSL mode as a stored integer: the config loader writes 1 or 0, and getSMTPSetting falls
        ''' back to 2 with OAuth2 or 1 without when the column is null.
        ''' </summary>
        Public Property SSL As Integer

        ''' <summary>
        ''' Every string starts empty and SSL starts at 0, while the id fields and boolean flags
        ''' keep their default 0 and False; a loader leaves these values in place for any setting it
        ''' does not read.
        ''' </summary>
        Public Sub New()
            Me.mServerName = String.Empty
            Me.SSL = 0
            Me.mPort = 0
            Me.mUserName = String.Empty
            Me.mPassword = String.Empty
            Me._DefaultUserName = String.Empty
            Me._DefaultPassword = String.Empty
            ' Initialize OAuth2 values
            Me.clientId = String.Empty
            Me.ClientSecret = String.Empty
            Me.tenantID = String.Empty
            Me.mUseOAuth2 = False
        End Sub
        Public Property UseOAuth2 As Boolean
            Get
                Return Me.mUseOAuth2
            End Get
            Set(ByVal Value As Boolean)
                Me.mUseOAuth2 = Value
            End Set
        End Property
        ''' <summary>
        ''' UserName and Password are the credentials used for sending: getSMTPSetting seeds them
        ''' from the defaults and may replace them with the sending user's own, and Save does not
        ''' write them.
        ''' </summary>
        Public Property UserName As String
            Get
                Return Me.mUserName
            End Get
            Set(value As String)
                Me.mUserName = value
            End Set
        End Property
        Public Property Password As String
            Get
                Return Me.mPassword
            End Get
            Set(value As String)
                Me.mPassword = value
            End Set
        End Property
        Public Property ServerName As String
            Get
                Return Me.mServerName
            End Get
            Set(ByVal Value As String)
                Me.mServerName = Value
            End Set
        End Property

        Public Property Port As Integer
            Get
                Return Me.mPort
            End Get
            Set(ByVal Value As Integer)
                Me.mPort = Value
            End Set
        End Property
        Public Property BCCCustomer As Boolean
            Get
                Return Me.mBCCCustomer
            End Get
            Set(ByVal Value As Boolean)
                Me.mBCCCustomer = Value
            End Set
        End Property
        Public Property BCCCustomerContact As Boolean
            Get
                Return Me.mBCCCustomerContact
            End Get
            Set(ByVal Value As Boolean)
                Me.mBCCCustomerContact = Value
            End Set
        End Property
        Public Property isAuthenticated As Boolean
            Get
                Return Me.misAuthenticated
            End Get
            Set(ByVal Value As Boolean)
                Me.misAuthenticated = Value
            End Set
        End Property

        Public Property SentFromUserId As Integer
            Get
                Return Me.mSentFromUserId
            End Get
            Set(ByVal Value As Integer)
                Me.mSentFromUserId = Value
            End Set
        End Property

        Public Property SentFromDocketUserId As Integer
            Get
                Return Me.mSentFromDocketUserId
            End Get
            Set(ByVal Value As Integer)
                Me.mSentFromDocketUserId = Value
            End Set
        End Property
        Public Property SentFromWHSUserId As Integer
            Get
                Return Me.mSentFromWHSUserId
            End Get
            Set(ByVal Value As Integer)
                Me.mSentFromWHSUserId = Value
            End Set
        End Property


        Public Property InvoicingUserId As Integer
            Get
                Return Me.mInvoicingUserId
            End Get
            Set(ByVal Value As Integer)
                Me.mInvoicingUserId = Value
            End Set
        End Property

        ''' <summary>
        ''' The stored default credentials, which are the only user name and password that Save
        ''' passes to the database.
        ''' </summary>
        Private _DefaultUserName As String
        Public Property DefaultUserName As String
            Get
                Return Me._DefaultUserName
            End Get
            Set(value As String)
                _DefaultUserName = value
            End Set
        End Property

        Private _DefaultPassword As String
        Public Property DefaultPassword As String
            Get
                Return Me._DefaultPassword
            End Get
            Set(value As String)
                _DefaultPassword = value
            End Set
        End Property

        ''' <summary>
        ''' Sends thirteen values to the SMTPSetting_Save stored procedure; UserName, Password,
        ''' tenantID, clientId and ClientSecret are not among them, so this class only reads those.
        ''' </summary>
        Public Sub Save()
            Try
                ' New SqlParameter(12) declares indices 0 through 12, one slot for each parameter
                ' filled in below.
                Dim args() As SqlParameter = New SqlParameter(12) {}
                args(0) = New SqlParameter("@ServerName", SqlDbType.VarChar)
                args(0).Direction = ParameterDirection.Input
                args(0).Value = Me.ServerName

                args(1) = New SqlParameter("@Port", SqlDbType.Int)
                args(1).Direction = ParameterDirection.Input
                args(1).Value = Me.Port

                ' @ssl carries the integer SSL value as is, so a mode of 0, 1 or 2 is stored
                ' unchanged.
                args(2) = New SqlParameter("@ssl", SqlDbType.Int)
                args(2).Direction = ParameterDirection.Input
                args(2).Value = Me.SSL

                args(3) = New SqlParameter("@isAuthenticated", SqlDbType.Bit)
                args(3).Direction = ParameterDirection.Input
                args(3).Value = Me.isAuthenticated

                args(4) = New SqlParameter("@BCCCustomer", SqlDbType.Bit)
                args(4).Direction = ParameterDirection.Input
                args(4).Value = Me.BCCCustomer

                args(5) = New SqlParameter("@BCCCustomerContact", SqlDbType.Bit)
                args(5).Direction = ParameterDirection.Input
                args(5).Value = Me.BCCCustomerContact

                args(6) = New SqlParameter("@SentFromUserId", SqlDbType.Int)
                args(6).Direction = ParameterDirection.Input
                args(6).Value = Me.SentFromUserId

                args(7) = New SqlParameter("@SentFromDocketUserId", SqlDbType.Int)
                args(7).Direction = ParameterDirection.Input
                args(7).Value = Me.SentFromDocketUserId

                args(8) = New SqlParameter("@SentFromWHSUserId", SqlDbType.Int)
                args(8).Direction = ParameterDirection.Input
                args(8).Value = Me.SentFromWHSUserId

                args(9) = New SqlParameter("@InvoicingUserId", SqlDbType.Int)
                args(9).Direction = ParameterDirection.Input
                args(9).Value = Me.InvoicingUserId

                args(10) = New SqlParameter("@UseOAuth2", SqlDbType.Bit)
                args(10).Direction = ParameterDirection.Input
                args(10).Value = Me.UseOAuth2

                args(11) = New SqlParameter("@DefaultUserName", SqlDbType.VarChar)
                args(11).Direction = ParameterDirection.Input
                args(11).Value = Me.DefaultUserName

                args(12) = New SqlParameter("@DefaultPassword", SqlDbType.VarChar)
                args(12).Direction = ParameterDirection.Input
                args(12).Value = Me.DefaultPassword

                SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "SMTPSetting_Save", args)
            Catch : End Try
        End Sub
        ''' <summary>
        ''' Builds settings from the XML application settings; getSMTPSetting calls it only when the
        ''' table is empty. Element names are compared in lower case, so their case in the file does
        ''' not matter, and unrecognised elements are skipped. Settings with no element here
        ''' (BCCCustomerContact, the docket, WHS and invoicing ids, DefaultUserName,
        ''' DefaultPassword, UseOAuth2 and the OAuth2 values) keep their constructor defaults.
        ''' </summary>
        Private Shared Function loadSMTPSettingFromConfigFile() As Aldatec.Library.DAL.SMTPSetting
            Dim s As New Aldatec.Library.DAL.SMTPSetting
            Dim xmlP As New XMLParser
            ' The config directory comes from the executing assembly's CodeBase URI: the path is
            ' unescaped (e.g. %20 becomes a space), its directory is taken, and AppConfigFiles is
            ' appended.
            Dim assemblyPath As String = System.Reflection.Assembly.GetExecutingAssembly().CodeBase
            Dim uri As New System.UriBuilder(assemblyPath)
            Dim directoryPath As String = System.IO.Path.GetDirectoryName(System.Uri.UnescapeDataString(uri.Path))
            directoryPath &= "\AppConfigFiles"
            Dim doc As XmlDocument = xmlP.ExistCreateAndLoadXMLDoc(directoryPath, "ConfigFile.xml")
            ' Only the first element that matches the application settings name is read.
            Dim mXMLElement As XmlElement = xmlP.findElements(doc, GlobalApp.XmlApplicationSettingsElementName)(0)
            Dim tmp As String = String.Empty
            Dim ch As String = String.Empty
            If mXMLElement IsNot Nothing Then
                For i As Integer = 0 To mXMLElement.ChildNodes.Count - 1
                    ch = mXMLElement.ChildNodes(i).Name.ToLower
                    If ch = "smtpservername" Then
                        s.ServerName = mXMLElement.ChildNodes(i).InnerText
                    ElseIf ch = "smtpserverport" Then
                        ' The port is converted with CInt, so text that is not numeric throws out
                        ' of this method.
                        s.Port = CInt(mXMLElement.ChildNodes(i).InnerText)
                    ElseIf ch = "smtpisauthenticated" Then
                        Dim isAuthenticated As Boolean = False
                        ' On success TryParse has already stored the parsed value, so that branch
                        ' needs no code; empty or unparseable text such as "yes" or "1" falls to
                        ' the Else and gives False.
                        If (Not String.IsNullOrEmpty(mXMLElement.ChildNodes(i).InnerText) AndAlso Boolean.TryParse(mXMLElement.ChildNodes(i).InnerText, isAuthenticated)) Then
                        Else
                            isAuthenticated = False
                        End If
                        s.isAuthenticated = isAuthenticated
                    ElseIf ch = "smtpusessl" Then
                        Dim useSSL As Boolean = False
                        If (Not String.IsNullOrEmpty(mXMLElement.ChildNodes(i).InnerText) AndAlso Boolean.TryParse(mXMLElement.ChildNodes(i).InnerText, useSSL)) Then
                        Else
                            useSSL = False
                        End If
                        ' The parsed boolean becomes the integer SSL mode: true stores 1 and
                        ' anything else stores 0.
                        s.SSL = If(useSSL, 1, 0)
                    ElseIf ch = "smtpbcccustomer" Then
                        Dim BCCCustomer As Boolean = False
                        If (Not String.IsNullOrEmpty(mXMLElement.ChildNodes(i).InnerText) AndAlso Boolean.TryParse(mXMLElement.ChildNodes(i).InnerText, BCCCustomer)) Then
                        Else
                            BCCCustomer = False
                        End If
                        s.BCCCustomer = BCCCustomer
                    ElseIf ch = "smtpusernotificationemail" Then
                        ' User id text that is empty or fails CInt becomes 0, and a 0 skips the
                        ' credential lookup below.
                        If String.IsNullOrEmpty(mXMLElement.ChildNodes(i).InnerText) Then
                            s.SentFromUserId = 0
                        Else
                            Try
                                s.SentFromUserId = CInt(mXMLElement.ChildNodes(i).InnerText)
                            Catch ex As Exception
                                s.SentFromUserId = 0
                            End Try
                        End If
                        ' A positive id loads that user's SmtpUsername and SmtpPassword; if no row
                        ' comes back or a column is null, that credential stays empty.
                        If s.SentFromUserId > 0 Then
                            Dim ur As DataRow = UserSettingExtended.getSMTPSetting(s.SentFromUserId)
                            If (ur IsNot Nothing) Then
                                If Not DBNull.Value.Equals(ur("SmtpUsername")) Then
                                    s.UserName = ur("SmtpUsername").ToString
                                End If
                                If Not DBNull.Value.Equals(ur("SmtpPassword")) Then
                                    s.Password = ur("SmtpPassword").ToString
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            xmlP = Nothing
            Return s
        End Function
        ''' <summary>
        ''' Returns authenticatedAccount from the first SMTPSetting row, or an empty string when the
        ''' table has no rows or the value is null.
        ''' </summary>
        Public Shared Function getAuthenticatedAccount() As String
            Dim dsSetting As DataSet
            Dim selectStmt As String = _
                "select authenticatedAccount from SMTPSetting"

            dsSetting = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, selectStmt)
            If dsSetting.Tables(0).Rows.Count > 0 AndAlso Not DBNull.Value.Equals(dsSetting.Tables(0).Rows(0)("authenticatedAccount")) Then
                Return dsSetting.Tables(0).Rows(0)("authenticatedAccount").ToString
            End If
            Return String.Empty
        End Function
        ''' <summary>
        ''' Reads the first SMTPSetting row into a new object, where nullable columns fall back to
        ''' an empty string, 0 or False. An empty table is filled from the config file instead, and
        ''' that result is saved so the next call finds a row.
        ''' </summary>
        Public Shared Function getSMTPSetting() As Aldatec.Library.DAL.SMTPSetting
            Dim smtps As New Aldatec.Library.DAL.SMTPSetting
            Dim dsSetting As DataSet
            Dim selectStmt As String = _
            "select * from SMTPSetting"

            dsSetting = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, selectStmt)
            If dsSetting.Tables(0).Rows.Count = 0 Then
                smtps = loadSMTPSettingFromConfigFile()
                ' Saving the config values means a later call reads them back from the table
                ' rather than from the file.
                smtps.Save()
            Else
                Dim s As DataRow = dsSetting.Tables(0).Rows(0)
                ' ServerName goes through ToString, so a null column gives an empty string; Port
                ' and the three flags are converted directly with CInt and CBool.
                smtps.ServerName = s("ServerName").ToString
                smtps.Port = CInt(s("Port"))
                smtps.isAuthenticated = CBool(s("isAuthenticated"))
                smtps.BCCCustomer = CBool(s("BCCCustomer"))

                smtps.BCCCustomerContact = CBool(s("BCCCustomerContact"))

                smtps.DefaultPassword = String.Empty
                If Not DBNull.Value.Equals(s("DefaultPassword")) Then
                    smtps.DefaultPassword = s("DefaultPassword").ToString
                End If

                smtps.DefaultUserName = String.Empty
                If Not DBNull.Value.Equals(s("DefaultUserName")) Then
                    smtps.DefaultUserName = s("DefaultUserName").ToString
                End If

                ' Order matters here: the defaults are copied first so the sending user's
                ' credentials below can replace them, and a null SmtpUsername or SmtpPassword
                ' keeps the default.
                smtps.UserName = smtps.DefaultUserName
                smtps.Password = smtps.DefaultPassword


                smtps.SentFromUserId = 0
                If Not DBNull.Value.Equals(s("SentFromUserId")) Then
                    smtps.SentFromUserId = CInt(s("SentFromUserId"))
                    Dim ur As DataRow = UserSettingExtended.getSMTPSetting(smtps.SentFromUserId)
                    If (ur IsNot Nothing) Then
                        If Not DBNull.Value.Equals(ur("SmtpUsername")) Then
                            smtps.UserName = ur("SmtpUsername").ToString
                        End If
                        If Not DBNull.Value.Equals(ur("SmtpPassword")) Then
                            smtps.Password = ur("SmtpPassword").ToString
                        End If
                    End If
                End If


                smtps.SentFromDocketUserId = 0
                If Not DBNull.Value.Equals(s("SentFromDocketUserId")) Then
                    smtps.SentFromDocketUserId = CInt(s("SentFromDocketUserId"))
                End If


                smtps.SentFromWHSUserId = 0
                If Not DBNull.Value.Equals(s("SentFromWHSUserId")) Then
                    smtps.SentFromWHSUserId = CInt(s("SentFromWHSUserId"))
                End If

                smtps.InvoicingUserId = 0
                If Not DBNull.Value.Equals(s("InvoicingUserId")) Then
                    smtps.InvoicingUserId = CInt(s("InvoicingUserId"))
                End If

                ' UseOAuth2 has to be set before the ssl block, because the fallback there depends
                ' on it.
                smtps.UseOAuth2 = False
                If Not DBNull.Value.Equals(s("UseOAuth2")) Then
                    smtps.UseOAuth2 = CBool(s("UseOAuth2"))
                End If

                ' Microsoft OAuth2
                smtps.tenantID = String.Empty
                If Not DBNull.Value.Equals(s("tenantID")) Then
                    smtps.tenantID = s("tenantID").ToString
                End If

                smtps.clientId = String.Empty
                If Not DBNull.Value.Equals(s("clientId")) Then
                    smtps.clientId = s("clientId").ToString
                End If

                smtps.ClientSecret = String.Empty
                If Not DBNull.Value.Equals(s("ClientSecret")) Then
                    smtps.ClientSecret = s("ClientSecret").ToString
                End If

                ' A stored ssl value wins, and text that does not parse as an integer gives 0.
                ' With a null column the mode is 2 when OAuth2 is on and 1 otherwise, e.g. a null
                ' ssl with UseOAuth2 set gives SSL = 2.
                If Not DBNull.Value.Equals(s("ssl")) Then
                    Dim ssl As Integer = 0
                    Integer.TryParse(s("ssl").ToString, ssl)
                    smtps.SSL = ssl
                ElseIf smtps.UseOAuth2 Then
                    smtps.SSL = 2
                Else
                    smtps.SSL = 1
                End If

            End If
            Return smtps
        End Function

    End Class
End Namespace
