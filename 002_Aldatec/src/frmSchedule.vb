' Lets the user pick machine types and a date range, then shows their schedule in CtrSchedule1.
' When the form is first shown, the picker is filled from Schedule.SelectValidAssetType with every
' entry checked, and a view starts at once. Starting a view disables both buttons and opens a wait
' form. Both stay that way until the control raises DataFetchCompleted or the call throws.
Imports DevExpress.XtraEditors
Imports Aldatec.Library.DAL

Public Class frmSchedule
#Region "Private function"
    ''' <summary>
    ''' Runs from OnShown, which comes after Load, so its range of today to seven days ahead
    ''' replaces the range Load set.
    ''' </summary>
    Private Sub ShowDefault()
        lblStarted.BackColor = Color.Green
        lblSchedule.BackColor = Color.Yellow
        lblCompleted.BackColor = Color.Orange
        lblRequest.BackColor = Color.Gray
        lblAwaiting.BackColor = Color.Blue
        lblPMSchedule.BackColor = Color.LightBlue

        dtFromDate.EditValue = Now.Date
        dtToDate.EditValue = DateAdd(DateInterval.Day, 7, Now.Date)

        Dim dtValidType As DataTable = Schedule.SelectValidAssetType()

        ' Copies just the two columns the picker binds to, and sorts the table's default view by
        ' name.
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("MachineID", Type.GetType("System.Int32")))
        dt.Columns.Add(New DataColumn("MachineName", Type.GetType("System.String")))
        Dim drNew As DataRow = Nothing
        For Each dr As DataRow In dtValidType.Rows
            drNew = dt.NewRow
            drNew("MachineID") = dr("MachineId")
            drNew("MachineName") = dr("MachineName")
            dt.Rows.Add(drNew)
        Next
        dt.DefaultView.Sort = "MachineName"
        cboAssetType.Properties.DataSource = dt
        cboAssetType.Properties.DisplayMember = "MachineName"
        cboAssetType.Properties.ValueMember = "MachineID"
        cboAssetType.CheckAll()
        dtValidType = Nothing
    End Sub
    Private Sub cmdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Try
            Dim strValue As String = ""
            ' Joins the checked IDs with commas, e.g. checked 3, 5 and 9 give "3,5,9"; with
            ' nothing checked the string stays empty.
            For Each vl As Integer In cboAssetType.Properties.GetItems.GetCheckedValues()
                strValue = strValue & (IIf(strValue <> "", ",", "") & vl)
            Next
            If strValue = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select Asset Types you want to view schedule")
                Return
            End If
            cmdView.Enabled = False
            cmdPrint.Enabled = False
            showwf("Loading data ...")
            CtrSchedule1.InitMe(strValue, CDate(dtFromDate.EditValue), CDate(dtToDate.EditValue))
        Catch ex As Exception
            cmdView.Enabled = True
            cmdPrint.Enabled = True
            closewf()
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' After a fetch starts the buttons stay disabled, so the wait form is left open for
            ' DataFetchCompleted to close. It is closed here only on the empty-selection path and
            ' after an error, where closewf is a no-op if no form is visible.
            If cmdView.Enabled Then closewf()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the wait form only when none is visible, so repeated calls reuse it; an empty text
    ''' keeps the current description.
    ''' </summary>
    Private Sub showwf(Optional ByVal s As String = "")
        Try
            If Not Me.SplashScreenManager2.IsSplashFormVisible Then
                Me.SplashScreenManager2.ShowWaitForm()
            End If
            If s.Length() > 0 Then
                Me.SplashScreenManager2.SetWaitFormDescription(s)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub closewf()
        Try
            If Me.SplashScreenManager2.IsSplashFormVisible Then
                Me.SplashScreenManager2.CloseWaitForm()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Ends the busy state that cmdView_Click began.
    ''' </summary>
    Private Sub CtrSchedule1_DataFetchCompleted() Handles CtrSchedule1.DataFetchCompleted
        cmdView.Enabled = True
        cmdPrint.Enabled = True
        closewf()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        CtrSchedule1.Print()
    End Sub

    Private Sub frmSchedule_Load(sender As Object, e As EventArgs) Handles Me.Load
        dtFromDate.EditValue = DateAdd(DateInterval.Day, -7, Now.Date)
        dtToDate.EditValue = DateAdd(DateInterval.Day, 30, Now.Date)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        Try
            ShowDefault()
            ' Starts a view straight away with every type checked, so the schedule appears without
            ' a click.
            cmdView.PerformClick()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
