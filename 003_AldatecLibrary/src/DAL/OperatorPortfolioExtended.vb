Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
    ''' <summary>
    ''' The users allowed to see a private portfolio item (table OperatorPortfolioUser, as read by
    ''' OperatorPortfolio.AllowUsers).
    ''' </summary>
    Public Class OperatorPortfolioExtended

        ''' <summary>
        ''' Every user with isSelected set for those linked to the item.
        ''' </summary>
        Public Shared Function getUsers(OperatorPortfolioID As Long) As DataTable
            Dim p As New SqlParameter("@OperatorPortfolioID", SqlDbType.BigInt) With {.Value = OperatorPortfolioID}
            Dim dt As DataTable = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text,
                "select u.UserID as userid, u.UserName, u.FullName, case when pu.userid is null then 0 else 1 end as isSelected from [User] u " &
                "left join OperatorPortfolioUser pu on pu.userid = u.UserID and pu.OperatorPortfolioID = @OperatorPortfolioID order by u.UserName", p).Tables(0)
            ' Typed Boolean so the grid shows a check box and the form's CType reads it.
            Dim sel As New DataColumn("isSelectedFlag", GetType(Boolean))
            dt.Columns.Add(sel)
            For Each r As DataRow In dt.Rows
                r(sel) = Convert.ToInt32(r("isSelected")) = 1
            Next
            dt.Columns.Remove("isSelected")
            sel.ColumnName = "isSelected"
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>
        ''' Replaces the item's users with the comma list of user ids ("" leaves none).
        ''' </summary>
        Public Shared Sub saveUsers(OperatorPortfolioID As Long, Users As String)
            Dim p As New SqlParameter("@OperatorPortfolioID", SqlDbType.BigInt) With {.Value = OperatorPortfolioID}
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from OperatorPortfolioUser where OperatorPortfolioID=@OperatorPortfolioID", p)
            For Each id As String In Users.Split(","c)
                If id.Trim().Length = 0 Then Continue For
                SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "insert into OperatorPortfolioUser (OperatorPortfolioID, userid) values (@OperatorPortfolioID, @userid)",
                    New SqlParameter("@OperatorPortfolioID", SqlDbType.BigInt) With {.Value = OperatorPortfolioID},
                    New SqlParameter("@userid", SqlDbType.BigInt) With {.Value = CLng(id)})
            Next
        End Sub

    End Class
End Namespace
