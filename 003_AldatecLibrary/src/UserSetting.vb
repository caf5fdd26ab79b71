''' <summary>
''' Maps rows of the UserSetting table to objects and writes them back. The loaders run a text
''' query, take the first matching row and build a UserSetting: Utils.MapRow2Object fills its
''' properties, then newView fills viewSetting from whichever view-id columns the row has. Save
''' sends every property, plus a separately given user id, to the save_UserSetting procedure and
''' returns the ID that the procedure reports. Save_UserSettingDefaultView changes one named view
''' setting for a user through a separate procedure. ViewIDSettings holds the per-screen view ids,
''' and a missing or null column leaves its field at 0.
''' </summary>
Public Class UserSetting
    Public Property UserSettingID As Integer
    Public Property UserID As Integer
    Public Property BookingLayout As Integer
    Public Property UserViewID As Integer
    Public Property ShowDashBoard As Boolean
    Public Property SmtpUsername As String
    Public Property SmtpPassword As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Properties are mapped first and viewSetting second. An object made with the empty
    ''' constructor therefore keeps viewSetting as Nothing.
    ''' </summary>
    Public Sub New(row As DataRow)

        Utils.MapRow2Object(Of UserSetting)(Me, row)
        newView(row)
    End Sub

    ''' <summary>
    ''' Returns all rows and columns as a raw DataTable, not as UserSetting objects.
    ''' </summary>
    Public Shared Function getAll() As DataTable

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from UserSetting ", Nothing)
        Return ds.Tables(0)

    End Function

    ''' <summary>
    ''' Looks a row up by its key and returns Nothing when no row matches.
    ''' </summary>
    Public Shared Function GetObject(ByVal UserSettingID As Long) As UserSetting

        Dim prams(1) As SqlClient.SqlParameter
        prams(0) = New SqlClient.SqlParameter("@UserSettingID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = UserSettingID


        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from UserSetting where UserSettingID=@UserSettingID ", prams)
        If ds.Tables(0).Rows.Count > 0 Then Return New UserSetting(ds.Tables(0).Rows(0))
        Return Nothing

    End Function

    ''' <summary>
    ''' Looks up the settings for the user id held in GlobalApp.UsUserID. If several rows share that
    ''' UserID, only the first one returned is used; if there is none, the result is Nothing.
    ''' </summary>
    Public Shared Function CurrentUserSettings() As UserSetting

        Dim prams(1) As SqlClient.SqlParameter
        prams(0) = New SqlClient.SqlParameter("@UserID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = GlobalApp.UsUserID


        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from UserSetting where UserID=@UserID ", prams)
        If ds.Tables(0).Rows.Count > 0 Then Return New UserSetting(ds.Tables(0).Rows(0))
        Return Nothing

    End Function
    ''' <summary>
    ''' The UserId argument is sent, not obj.UserID. Whether a row is inserted or updated is up to
    ''' the procedure. The result is the "ID" column of the first row the procedure returns,
    ''' converted to Long; an empty result set raises an exception.
    ''' </summary>
    Public Shared Function Save(ByVal obj As UserSetting, UserId As Integer) As Long

        Dim prams(6) As SqlClient.SqlParameter

        prams(0) = New SqlClient.SqlParameter("@UserSettingId", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = obj.UserSettingID

        prams(1) = New SqlClient.SqlParameter("@UserId", SqlDbType.BigInt)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = UserId

        prams(2) = New SqlClient.SqlParameter("@BookingLayout", SqlDbType.Int)
        prams(2).Direction = ParameterDirection.Input
        prams(2).Value = obj.BookingLayout


        prams(3) = New SqlClient.SqlParameter("@UserViewId", SqlDbType.Int)
        prams(3).Direction = ParameterDirection.Input
        prams(3).Value = obj.UserViewID

        prams(4) = New SqlClient.SqlParameter("@ShowDashBoard", SqlDbType.Bit)
        prams(4).Direction = ParameterDirection.Input
        prams(4).Value = obj.ShowDashBoard

        ' Both SMTP text values are declared as VarChar of length 100.
        prams(5) = New SqlClient.SqlParameter("@SmtpUsername", SqlDbType.VarChar, 100)
        prams(5).Direction = ParameterDirection.Input
        prams(5).Value = obj.SmtpUsername

        prams(6) = New SqlClient.SqlParameter("@SmtpPassword", SqlDbType.VarChar, 100)
        prams(6).Direction = ParameterDirection.Input
        prams(6).Value = obj.SmtpPassword

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_UserSetting", prams)
        Return ds.Tables(0).Rows(0).Item("ID")

    End Function


    ''' <summary>
    ''' Set only by the row constructor, through newView.
    ''' </summary>
    Public Property viewSetting As ViewIDSettings


    ''' <summary>
    ''' UserViewID is read without a column check, so the row must contain that column. The other
    ''' four ids are read only when the table has the column and the value is not DBNull; otherwise
    ''' they keep 0. For example, a row whose PMScheduleListViewId is DBNull gives
    ''' PMScheduleListViewId = 0.
    ''' </summary>
    Private Sub newView(data As DataRow)
        viewSetting = New ViewIDSettings

        If TypeOf (data("UserViewID")) IsNot DBNull Then
            viewSetting.UserViewID = CInt(data("UserViewID"))
        End If
        If data.Table.Columns.Contains("SupplierAssetViewId") Then
            If TypeOf (data("SupplierAssetViewId")) IsNot DBNull Then
                viewSetting.SupplierAssetViewId = CInt(data("SupplierAssetViewId"))
            End If
        End If


        If data.Table.Columns.Contains("PMScheduleAssetViewId") Then
            If TypeOf (data("PMScheduleAssetViewId")) IsNot DBNull Then
                viewSetting.PMScheduleAssetViewId = CInt(data("PMScheduleAssetViewId"))
            End If
        End If


        If data.Table.Columns.Contains("PMScheduleListViewId") Then
            If TypeOf (data("PMScheduleListViewId")) IsNot DBNull Then
                viewSetting.PMScheduleListViewId = CInt(data("PMScheduleListViewId"))
            End If
        End If


        If data.Table.Columns.Contains("MaintenaceAlertViewId") Then
            If TypeOf (data("MaintenaceAlertViewId")) IsNot DBNull Then
                viewSetting.MaintenaceAlertViewId = CInt(data("MaintenaceAlertViewId"))
            End If
        End If


    End Sub

    ''' <summary>
    ''' fieldName is passed through to the procedure together with the user and view ids. It is run
    ''' as a scalar call, and the returned value is discarded.
    ''' </summary>
    Public Shared Sub Save_UserSettingDefaultView(UserID As Integer, viewId As Integer, fieldName As String)
        Dim prams(32) As SqlClient.SqlParameter
        prams(0) = New SqlClient.SqlParameter("@UserID", SqlDbType.Int, 4)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = UserID

        prams(1) = New SqlClient.SqlParameter("@viewId", SqlDbType.Int, 4)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = viewId

        prams(2) = New SqlClient.SqlParameter("@fieldName", SqlDbType.VarChar)
        prams(2).Direction = ParameterDirection.Input
        prams(2).Value = fieldName

        SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "Save_UserSettingDefaultView", prams)
    End Sub

End Class

''' <summary>
''' Plain holder of view ids. Every field starts at 0, which is the value newView leaves when a
''' column is missing or null.
''' </summary>
Public Class ViewIDSettings

    Public UserViewID As Integer = 0
    Public SupplierAssetViewId As Integer = 0
    Public PMScheduleAssetViewId As Integer = 0
    Public PMScheduleListViewId As Integer = 0
    Public MaintenaceAlertViewId As Integer = 0

End Class
