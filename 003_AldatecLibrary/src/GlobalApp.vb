' Holds application-wide state in shared fields: the active database connection and the list of
' known connections, the signed-in user's details and window size, permission and colour tables,
' system settings, and the names used for the XML configuration file. Every member is Shared, so
' all code in the process reads and writes the same values, and there is no locking between
' threads. Choosing a connection through ActiveConnection also copies its connection string into
' Utils.ConnectionString, so data code reading either source sees the same database after
' selection. M365Connection is the plain record held in Connections.
Imports Aldatec.Library.DAL
Imports System.IO
Imports System.Xml.Serialization
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Public Class GlobalApp
    Implements IDisposable


    Private Shared _usWidth As Integer
    Private Shared _usHeight As Integer
    Private Shared _usUserID As Integer
    ''' <summary>
    ''' Maps each permission item to a table of named flags. It stays Nothing until assigned through
    ''' ListOfPermissions, so readers must check for Nothing first.
    ''' </summary>
    Private Shared m_ListOfPermissions As Dictionary(Of UserExtended.PermissionItem, Dictionary(Of String, Boolean))
    Private Shared _setting As SystemSetting
    Private Shared _supplierTypeColours As Dictionary(Of String, System.Drawing.Color)

    Private Shared _activeConnection As M365Connection = Nothing
    Private Shared _xmlRootElement As String = "Settings"
    Private Shared _xmlConnElementName As String = "Connection"
    Private Shared _xmlConnElementID As String = "ClientId"
    ''' <summary>
    ''' Computed once, from the executable's folder, when GlobalApp is first used. It ends with a
    ''' separator so XmlConnectionFileName can be appended directly, giving
    ''' StartupPath\AppConfigFiles\ConfigFile.xml on Windows.
    ''' </summary>
    Private Shared _xmlConnectionFilePath As String = Application.StartupPath.ToString & Path.DirectorySeparatorChar & "AppConfigFiles" & Path.DirectorySeparatorChar
    Private Shared _xmlConnectionFileName As String = "ConfigFile.xml"
    Private Shared _xmlUserSettingsElementName As String = "UserSettings"
    Private Shared _xmlApplicationSettingsElementName As String = "ApplicationSettings"
    Private Shared _connLicensee As String = String.Empty
    Private Shared _connOperationType As String = String.Empty
    Private Shared _LogDirectory As String = String.Empty
    Private Shared _attachmentLocation As String = String.Empty
    Private Shared _usUsername As String = String.Empty
    Private Shared _usWindowState As String = String.Empty
    Private Shared _usDisplayName As String = String.Empty
    Private Shared _usSMSMobileNumber As String = String.Empty
    Private Shared _appsSendError As Boolean = False
    Private Shared _appsSendErrorToEmail As String = String.Empty

    ''' <summary>
    ''' Together with m_allowefFileSizeType this sets a file-size limit of 5 MB. Both are read-only
    ''' from outside and are set only here.
    ''' </summary>
    Private Shared m_allowedFileSize As Decimal = CDec(5)
    Private Shared m_allowefFileSizeType As FileSizeType = Utils.FileSizeType.MB
    Private Shared m_Port As Integer = 0
    Private Shared m_SmartUpdateBooking As Boolean = False
    Private Shared m_IP As String = ""
    Private Shared m_AllowShowProgress As Boolean = False


    ''' <summary>
    ''' A BindingList raises list-change events, so controls bound to it refresh when connections
    ''' are added or removed. Replacing the whole list through Connections leaves existing bindings
    ''' attached to the old instance.
    ''' </summary>
    Private Shared mConnections As New System.ComponentModel.BindingList(Of M365Connection)


    Public Shared Property AllowShowProgress() As Boolean
        Get
            Return m_AllowShowProgress
        End Get
        Set(ByVal value As Boolean)
            m_AllowShowProgress = value
        End Set
    End Property

    ''' <summary>
    ''' Derived on every read from ActiveConnection, and String.Empty while no connection is
    ''' selected.
    ''' </summary>
    Public Shared ReadOnly Property ConnectionString As String
        Get
            If GlobalApp.ActiveConnection IsNot Nothing Then
                Return GlobalApp.ActiveConnection.ConnectionString
            Else
                Return String.Empty
            End If
        End Get
    End Property


    Public Shared Property ActiveConnection As M365Connection
        Get
            Return _activeConnection
        End Get
        Set(ByVal value As M365Connection)
            ' Utils.ConnectionString is updated only for a non-Nothing connection. Assigning
            ' Nothing empties GlobalApp.ConnectionString but leaves Utils.ConnectionString at its
            ' previous value.
            _activeConnection = value
            If _activeConnection IsNot Nothing Then
                Utils.ConnectionString = _activeConnection.ConnectionString
            End If
        End Set
    End Property


    ''' <summary>
    ''' The getter hands out the shared list itself, so changes made through the returned list are
    ''' seen by every other reader.
    ''' </summary>
    Public Shared Property Connections As System.ComponentModel.BindingList(Of M365Connection)
        Get
            Return mConnections
        End Get
        Set(ByVal value As System.ComponentModel.BindingList(Of M365Connection))
            mConnections = value
        End Set
    End Property


    Public Shared Property SmartUpdateBooking() As Boolean
        Get
            Return m_SmartUpdateBooking
        End Get
        Set(ByVal value As Boolean)
            m_SmartUpdateBooking = value
        End Set
    End Property

    ''' <summary>
    ''' Port and IP start as 0 and an empty string, and their setters check neither range nor
    ''' format.
    ''' </summary>
    Public Shared Property Port() As Integer
        Get
            Return m_Port
        End Get
        Set(ByVal value As Integer)
            m_Port = value
        End Set
    End Property

    Public Shared Property IP() As String
        Get
            Return m_IP
        End Get
        Set(ByVal value As String)
            m_IP = value
        End Set
    End Property

    ''' <summary>
    ''' The user fields start empty (strings) or zero (sizes and id) and are plain stores with no
    ''' validation.
    ''' </summary>
    Public Shared Property UsUsername() As String
        Get
            Return _usUsername
        End Get
        Set(ByVal value As String)
            _usUsername = value
        End Set
    End Property

    Public Shared Property UsWindowState() As String
        Get
            Return _usWindowState
        End Get
        Set(ByVal value As String)
            _usWindowState = value
        End Set
    End Property

    Public Shared Property UsWidth() As Integer
        Get
            Return _usWidth
        End Get
        Set(ByVal value As Integer)
            _usWidth = value
        End Set
    End Property

    Public Shared Property UsHeight() As Integer
        Get
            Return _usHeight
        End Get
        Set(ByVal value As Integer)
            _usHeight = value
        End Set
    End Property

    Public Shared Property UsDisplayName() As String
        Get
            Return _usDisplayName
        End Get
        Set(ByVal value As String)
            _usDisplayName = value
        End Set
    End Property

    Public Shared Property UsSMSMobileNumber() As String
        Get
            Return _usSMSMobileNumber
        End Get
        Set(ByVal value As String)
            _usSMSMobileNumber = value
        End Set
    End Property

    Public Shared Property AttachmentLocation() As String
        Get
            Return _attachmentLocation
        End Get
        Set(ByVal value As String)
            _attachmentLocation = value
        End Set
    End Property

    Public Shared Property UsUserID() As Integer
        Get
            Return _usUserID
        End Get
        Set(ByVal value As Integer)
            _usUserID = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes _isAdministrator, which is declared further down and is False until set.
    ''' </summary>
    Public Shared Property isAdministrator() As Boolean
        Get
            Return _isAdministrator
        End Get
        Set(ByVal value As Boolean)
            _isAdministrator = value
        End Set
    End Property

    ''' <summary>
    ''' Holds whatever SystemSetting object the caller assigns; it is Nothing until then.
    ''' </summary>
    Public Shared Property Settings() As SystemSetting
        Get
            Return _setting
        End Get
        Set(ByVal value As SystemSetting)
            _setting = value
        End Set
    End Property

    ''' <summary>
    ''' Keyed by string; it is Nothing until assigned, so lookups need a Nothing check first.
    ''' </summary>
    Public Shared Property SupplierTypeColours() As Dictionary(Of String, System.Drawing.Color)
        Get
            Return _supplierTypeColours
        End Get
        Set(ByVal value As Dictionary(Of String, System.Drawing.Color))
            _supplierTypeColours = value
        End Set
    End Property

    Public Shared Property ConnLicensee() As String
        Get
            Return _connLicensee
        End Get
        Set(ByVal value As String)
            _connLicensee = value
        End Set
    End Property

    Public Shared Property ConnOperationType() As String
        Get
            Return _connOperationType
        End Get
        Set(ByVal value As String)
            _connOperationType = value
        End Set
    End Property

    Public Shared Property LogDirectory() As String
        Get
            Return _LogDirectory
        End Get
        Set(ByVal value As String)
            _LogDirectory = value
        End Set
    End Property

    Public Shared Property AppsSendError() As Boolean
        Get
            Return _appsSendError
        End Get
        Set(ByVal value As Boolean)
            _appsSendError = value
        End Set
    End Property

    Public Shared Property AppsSendErrorToEmail() As String
        Get
            Return _appsSendErrorToEmail
        End Get
        Set(ByVal value As String)
            _appsSendErrorToEmail = value
        End Set
    End Property

    ''' <summary>
    ''' These XML names are fixed values with no setter, so they stay the same for the whole run.
    ''' </summary>
    Public Shared ReadOnly Property XmlRootElement() As String
        Get
            Return _xmlRootElement
        End Get
    End Property

    Public Shared ReadOnly Property XmlConnElementName() As String
        Get
            Return _xmlConnElementName
        End Get
    End Property

    Public Shared ReadOnly Property XmlConnElementID() As String
        Get
            Return _xmlConnElementID
        End Get
    End Property

    Public Shared ReadOnly Property XmlConnectionFilePath() As String
        Get
            Return _xmlConnectionFilePath
        End Get
    End Property

    Public Shared ReadOnly Property XmlConnectionFileName() As String
        Get
            Return _xmlConnectionFileName
        End Get
    End Property

    Public Shared ReadOnly Property XmlUserSettingsElementName() As String
        Get
            Return _xmlUserSettingsElementName
        End Get
    End Property

    Public Shared ReadOnly Property XmlApplicationSettingsElementName() As String
        Get
            Return _xmlApplicationSettingsElementName
        End Get
    End Property

    Public Shared Property ListOfPermissions As Dictionary(Of UserExtended.PermissionItem, Dictionary(Of String, Boolean))
        Get
            Return GlobalApp.m_ListOfPermissions
        End Get
        Set(ByVal value As Dictionary(Of UserExtended.PermissionItem, Dictionary(Of String, Boolean)))
            GlobalApp.m_ListOfPermissions = value
        End Set
    End Property

    Public Shared ReadOnly Property AllowedFileSize As Decimal
        Get
            Return m_allowedFileSize
        End Get
    End Property


    Public Shared ReadOnly Property AllowedFileSizeType As FileSizeType
        Get
            Return m_allowefFileSizeType
        End Get
    End Property


    ''' <summary>
    ''' Only suppresses finalization and clears none of the shared state, which lives as long as the
    ''' process.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

    Shared _isAdministrator As Boolean = False

    ''' <summary>
    ''' An empty or omitted msg shows the default text Permission Denied, and any other text is
    ''' shown as given. Both cases use an OK button and an exclamation icon.
    ''' </summary>
    Public Shared Sub ShowPermissionDenied(Optional msg As String = "")
        If msg <> "" Then
            XtraMessageBox.Show(msg, "Permission", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            XtraMessageBox.Show("Permission Denied", "Permission", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If


    End Sub

End Class


''' <summary>
''' Describes one selectable connection. All three properties default to empty or False, so a new
''' instance has no connection string until one is assigned.
''' </summary>
Public Class M365Connection

    Property ClientID As String = ""
    Property isSelected As Boolean = False
    Property ConnectionString As String = ""

End Class
