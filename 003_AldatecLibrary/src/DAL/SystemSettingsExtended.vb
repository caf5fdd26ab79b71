Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
    ''' <summary>
    ''' Settings beyond the SystemSetting row: the tag names of the GPSIntegration XML, the kinds
    ''' of job message, the worksheet template in SystemSettingExt and the linked database.
    ''' </summary>
    Public Class SystemSettingsExtended

        ''' <summary>
        ''' Element names of the XML kept in SystemSetting.GPSIntegration.
        ''' </summary>
        Public Enum GPSIntegration
            GPSProviderID
            Username
            Password
            ApplicationID
            WebServiceAPIAddress
            Token
            RefershToken
            ValidTo
        End Enum

        Public Enum BookingMessage
            Custom
            JobSMS
            CancelledSMS
        End Enum

        ''' <summary>
        ''' Tomorrow, or the Monday after when tomorrow falls on a weekend.
        ''' </summary>
        Public Shared Function GetNextWorkingDay() As Date
            Dim day As Date = Date.Today.AddDays(1)
            While day.DayOfWeek = DayOfWeek.Saturday OrElse day.DayOfWeek = DayOfWeek.Sunday
                day = day.AddDays(1)
            End While
            Return day
        End Function

        ''' <summary>
        ''' The active connection string pointed at another database of the same server.
        ''' </summary>
        Private Shared Function ConnectionStringFor(dbName As String) As String
            Dim builder As New SqlConnectionStringBuilder(Utils.ConnectionString)
            builder.InitialCatalog = dbName
            Return builder.ConnectionString
        End Function

        ''' <summary>
        ''' Opens the named database with the active server and login; throws when that fails.
        ''' </summary>
        Public Shared Sub TestCnn(dbName As String)
            SqlHelper.ExecuteScalar(ConnectionStringFor(dbName), CommandType.Text, "select 1")
        End Sub

        ''' <summary>
        ''' The linked database's connection string, or empty when the link is off or unnamed.
        ''' </summary>
        Public Shared ReadOnly Property Allocate365Connection As String
            Get
                Dim settings As SystemSetting = If(GlobalApp.Settings, SystemSetting.getFirstSetting())
                If settings Is Nothing OrElse Not settings.isConnect2Allocate365 OrElse String.IsNullOrEmpty(settings.Allocate365DBName) Then Return ""
                Return ConnectionStringFor(settings.Allocate365DBName)
            End Get
        End Property

        Public Shared Function CheckIfGPSIntegratorIsSelected() As Boolean
            Return GPSLoginInfo.getInfo().ProviderID > 0
        End Function

        ''' <summary>
        ''' Stores the worksheet template file (Nothing and "" remove it) in SystemSettingExt.
        ''' </summary>
        Public Shared Sub saveSystemExtended_WorksheetTemplate(content As Byte(), fileName As String)
            Dim sqlPara(1) As SqlParameter
            sqlPara(0) = New SqlParameter("@WorksheetTemplateContent", SqlDbType.Image)
            sqlPara(0).Value = If(content Is Nothing, CObj(DBNull.Value), content)
            sqlPara(1) = New SqlParameter("@WorksheetTemplate", SqlDbType.NVarChar)
            sqlPara(1).Value = fileName
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "update SystemSettingExt set WorksheetTemplateContent=@WorksheetTemplateContent, WorksheetTemplate=@WorksheetTemplate ", sqlPara)
        End Sub

    End Class
End Namespace
