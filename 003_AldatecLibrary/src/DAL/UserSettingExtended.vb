' Provides shared helpers that read or write one user's settings, keyed by user id, mostly in the
' UserSetting table and in two cases the User table. Each one sends a single parameterized query
' through SqlHelper and takes only the first row. The readers mostly turn a missing row or a
' caught exception into a default such as Nothing, False or 0. The SLA and main-screen-layout
' methods catch nothing, so database errors propagate from them. SideBarOptionsClass and the
' SideBar enum describe the same six sidebar sections.
Imports System.Data.SqlClient
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data

Namespace DAL
    Public Class UserSettingExtended

        ''' <summary>
        ''' Returns False for Nothing settings or when an exception is logged, and True otherwise.
        ''' sideBarOptions comes back exactly as the caller passed it.
        ''' </summary>
        Public Shared Function LoadXMLShowSideBar(settings As UserSetting, ByRef sideBarOptions As SideBarOptionsClass) As Boolean
            Try
                If settings Is Nothing Then Return False


                Return True
            Catch ex As Exception
                LogError.Write(ex.Message + vbNewLine + ex.StackTrace, ex)
                Return False
            End Try
        End Function

        Public Shared Function GetSettingByUserID(userId As Integer) As UserSetting
            Dim params(0) As SqlParameter

            params(0) = New SqlParameter("@UserId", SqlDbType.Int, 4)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = userId


            Try
                ' Selects every UserSetting column so that the UserSetting constructor receives a
                ' full row.
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from UserSetting where UserId=@userID", params)
                If ds.Tables(0).Rows.Count > 0 Then
                    Return New UserSetting(ds.Tables(0).Rows.Item(0))
                End If
            Catch ex As Exception
                ' Errors are logged and then fall through to Nothing, the same result as a missing
                ' row.
                LogError.Write(ex)
            End Try

            Return Nothing
        End Function


        ''' <summary>
        ''' Returns the first row with SmtpUsername, SmtpPassword and UserID, or Nothing. Exceptions
        ''' are swallowed without logging, so a failed query looks the same as a missing row.
        ''' </summary>
        Public Shared Function getSMTPSetting(userId As Integer) As DataRow
            Try
                Dim params(0) As SqlParameter
                params(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
                params(0).Direction = ParameterDirection.Input
                params(0).Value = userId
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select SmtpUsername, SmtpPassword, UserID from UserSetting WHERE UserID=@UserID", params)
                If ds.Tables(0).Rows.Count > 0 Then
                    Return ds.Tables(0).Rows.Item(0)
                End If
            Catch ex As Exception
            End Try
            Return Nothing
        End Function


        Public Shared Function isUseCustomFilter(userId As Integer) As Boolean
            Try
                Dim params(0) As SqlParameter
                params(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
                params(0).Direction = ParameterDirection.Input
                params(0).Value = userId

                ' isnull maps a NULL flag to 0, so the returned value always converts to a
                ' Boolean. A missing row or an error yields False.
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select isnull(v.useCustomFilter,0) as useCustomFilter  from UserSetting v  WHERE v.UserID=@UserID", params)
                If ds.Tables(0).Rows.Count > 0 Then
                    Return ds.Tables(0).Rows.Item(0)("useCustomFilter")
                End If
            Catch ex As Exception
            End Try
            Return False
        End Function
        ''' <summary>
        ''' Names the six sidebar options in the same order as the SideBarOptionsClass properties.
        ''' The implicit values run from 0 for ShowSideBar to 5 for Company.
        ''' </summary>
        Public Enum SideBar
            ShowSideBar
            Customers
            Suppliers
            DumpSites
            AvailableSuppliers
            Company
        End Enum

        ''' <summary>
        ''' Every flag starts as True, so a new instance shows the sidebar and all five sections
        ''' until a caller turns some off.
        ''' </summary>
        Public Class SideBarOptionsClass
            Private _showSideBar As Boolean = True
            Private _customers As Boolean = True
            Private _suppliers As Boolean = True
            Private _dumpSites As Boolean = True
            Private _availableSuppliers As Boolean = True
            Private _company As Boolean = True

            Public Property ShowSideBar() As Boolean
                Get
                    Return _showSideBar
                End Get
                Set(value As Boolean)
                    _showSideBar = value
                End Set
            End Property

            Public Property Customers() As Boolean
                Get
                    Return _customers
                End Get
                Set(value As Boolean)
                    _customers = value
                End Set
            End Property

            Public Property Suppliers() As Boolean
                Get
                    Return _suppliers
                End Get
                Set(value As Boolean)
                    _suppliers = value
                End Set
            End Property

            Public Property DumpSites() As Boolean
                Get
                    Return _dumpSites
                End Get
                Set(value As Boolean)
                    _dumpSites = value
                End Set
            End Property

            Public Property AvailableSuppliers() As Boolean
                Get
                    Return _availableSuppliers
                End Get
                Set(value As Boolean)
                    _availableSuppliers = value
                End Set
            End Property

            Public Property Company() As Boolean
                Get
                    Return _company
                End Get
                Set(value As Boolean)
                    _company = value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Returns an empty string for every userId without querying anything.
        ''' </summary>
        Public Shared Function getUserSkin(userId As Integer) As String
            Try

                Return ""
            Catch
                Return String.Empty
            End Try

        End Function
        Public Shared Function getBookingFleetLayout(userId As Integer) As DataRow
            Try
                Dim params(0) As SqlParameter
                params(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
                params(0).Direction = ParameterDirection.Input
                params(0).Value = userId

                ' The inner join means a user whose BookingEquipmentViewID is NULL or matches no
                ' UserView row gets Nothing, just like a user with no settings row.
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select v1.Layout, v1.UserViewID from UserSetting v inner join UserView v1 on v.BookingEquipmentViewID = v1.UserViewID WHERE v.UserID=@UserID", params)
                If ds.Tables(0).Rows.Count > 0 Then
                    Return ds.Tables(0).Rows.Item(0)
                End If
            Catch
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Only reads Port, with no update statement. A NULL port or a missing row gives 0, and so
        ''' does any exception, because the empty Catch swallows it.
        ''' </summary>
        Public Shared Function UpdatePort(userId As Integer) As Integer
            Try
                Dim params(0) As SqlParameter
                params(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
                params(0).Direction = ParameterDirection.Input
                params(0).Value = userId

                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select isnull(Port,0) as Port from [UserSetting] where   UserID=@UserID", params)
                If ds.Tables(0).Rows.Count > 0 Then

                    Return CInt(ds.Tables(0).Rows.Item(0)("Port"))
                End If

            Catch
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' No return type is declared, so the result is an Object holding a Boolean. A stored
        ''' stopSLA of 1 gives False, NULL (read as 0) gives True, and a missing user gives False.
        ''' Nothing is caught here.
        ''' </summary>
        Public Shared Function shouldShowSLA(UserID As Integer)
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = UserID

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select isnull(stopSLA,0) as stopSLA from [User] where   UserID=@UserID", params)
            If ds.Tables(0).Rows.Count > 0 Then
                Return Not ds.Tables(0).Rows.Item(0)("stopSLA")
            End If
            Return False
        End Function

        ''' <summary>
        ''' Sets the flag that makes shouldShowSLA return False for this user from then on.
        ''' </summary>
        Public Shared Sub stopShowSLA(UserID As Integer)
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = UserID
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "update [User] set stopSLA=1 where   UserID=@UserID", params)
        End Sub


        Public Shared Sub saveMainScreenLayout(UserID As Long, layout As Byte())
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@MainScreenLayout", SqlDbType.VarBinary)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = layout
            params(1) = New SqlParameter("@UserID", SqlDbType.BigInt)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = UserID
            ' This is an update only. If the user has no UserSetting row, zero rows change and no
            ' error is raised, so getMainScreenLayout will still return Nothing.
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "update UserSetting set MainScreenLayout=@MainScreenLayout where UserID=@UserID", params)
        End Sub


        Public Shared Function getMainScreenLayout(UserID As Long) As Byte()
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = UserID

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select top 1 MainScreenLayout from  UserSetting where UserID=@UserID", params)
            ' Returns the stored bytes that saveMainScreenLayout wrote. It returns Nothing when
            ' there is no row or the column is NULL, so callers must check before using the
            ' result.
            If ds.Tables(0).Rows.Count > 0 AndAlso Not DBNull.Value.Equals(ds.Tables(0).Rows(0)("MainScreenLayout")) Then Return ds.Tables(0).Rows(0)("MainScreenLayout")
            Return Nothing
        End Function
    End Class
End Namespace
