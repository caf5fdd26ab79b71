Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

' PM schedules and their template, the alerts they raise and what is done
' with them, the schedule view, the workspace and the notes journal, through the program's own
' forms and controls.
Public Class PMTests
    Inherits FormAccess

    ''' <summary>
    ''' xUnit builds a new instance of this class for every Fact, so the login and the user-settings
    ''' setup run again before each test opens its first form.
    ''' </summary>
    Public Sub New()
        LoginAsAdministrator()
        ' The main window has the user make their settings (ManageUserSettings) before any screen.
        TestDatabase.EnsureUserSettings()
    End Sub

    ''' <summary>
    ''' The parameter type is inferred from the value, and the queries below take their values
    ''' through it instead of building them into the SQL text.
    ''' </summary>
    Private Shared Function P(name As String, value As Object) As SqlParameter
        Return New SqlParameter(name, value)
    End Function

    ''' <summary>A new asset type with one asset at the given reading; returns IDAsset.</summary>
    Private Shared Function NewJobType() As Integer
        ' The eight-character GUID suffix keeps each description distinct across tests and runs,
        ' so the lookup by description on the next line finds only the row just inserted.
        Dim name = "Service " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Scalar("insert into JobType (TypeCode, TypeDescription) values ('SRV', @n)", P("@n", name))
        Return CInt(Scalar("select JobTypeID from JobType where TypeDescription=@n", P("@n", name)))
    End Function

    ''' <summary>A schedule of the asset saved through the data layer the form saves with.</summary>
    Private Shared Function NewSchedule(asset As Integer, timeOrMeter As Integer, every As Integer, unit As Integer, trigger As Integer, Optional first As Date? = Nothing) As Long
        ' Each schedule gets a job type of its own, and TriggerTypeID takes the same value as the
        ' frequency unit. The first meter start is fixed at 0, which is why a meter schedule every
        ' 500 from a reading of 400 is later due at 500.
        Dim s As New PMSchedule With {.PMName = "PM " & asset, .JobTypeID = NewJobType(), .JobStatusID = 2, .JobPriorityID = 1, .TimeOrMeter = timeOrMeter,
            .EveryUnit = every, .TimeMeterFrequencyTypeID = unit, .TriggerTypeID = unit, .TriggerUnit = trigger, .TimeFirstStartDate = first, .MeterFirstStartUnit = 0, .BasedOnLastService = False}
        ' The ID returned by Save keys both the asset link, which is passed the asset as text, and
        ' the single instruction.
        Dim id = PMSchedule.Save(s, 1)
        PMSchedule.save_PMAssetLink(id, asset.ToString())
        ' The job test later expects this exact instruction text to be copied into JobInstruction.
        PMSchedule.save_PMInstruction(id, New PMInstruction With {.SeqNo = 1, .Description = "Change the oil"})
        Return id
    End Function

    Private Shared Function OpenAlert(asset As Integer) As Long?
        ' Both a missing row and a database null count as no open alert, so callers can assert
        ' absence with Assert.Null and read the ID with .Value otherwise.
        Dim id = Scalar("select PMAlertId from PMAlertOpen where IDAsset=@a", P("@a", asset))
        If id Is Nothing OrElse IsDBNull(id) Then Return Nothing
        Return CLng(id)
    End Function

    ''' <summary>The Maintenance Alerts panel on a shown form, loaded as the main window loads it.</summary>
    Private Shared Function AlertPanel(host As Form) As Aldatec.ctrAlert
        ' The host is shown before InitMe so the panel already has its window handle when it
        ' loads. The caller owns the host and disposes it through Using.
        Dim panel As New Aldatec.ctrAlert With {.Dock = DockStyle.Fill}
        host.Controls.Add(panel)
        host.Show()
        panel.InitMe()
        Return panel
    End Function

    Private Shared Sub FocusAlert(panel As Aldatec.ctrAlert, alert As Long)
        ' LocateByValue returns a negative handle when no row carries that PMAlertId. The assert
        ' therefore stops the test before a panel button could act on some other focused row.
        Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(panel, "vwAlert")
        view.FocusedRowHandle = view.LocateByValue("PMAlertId", alert)
        Assert.True(view.FocusedRowHandle >= 0)
    End Sub

    ''' <summary>Picks the matching row of a line dialog's lookup, enters the quantity and adds the line.</summary>
    Private Shared Sub PickAndAdd(Of T)(f As Form, lookup As String, match As Func(Of T, Boolean), qty As Decimal)
        Dim cbo = Ctl(Of LookUpEdit)(f, lookup)
        ' Single throws unless exactly one data-source item matches. The value for EditValue is
        ' read by reflection from the property named in ValueMember, so one helper serves both the
        ' inventory and the labour lookups without naming their key property.
        cbo.EditValue = CallByName(CType(cbo.Properties.DataSource, IEnumerable).Cast(Of T)().Single(match), cbo.Properties.ValueMember, CallType.Get)
        Ctl(Of SpinEdit)(f, "spQty").EditValue = qty
        Press(f, "btnAdd")
    End Sub

    <Fact>
    Public Sub ScheduleWithAnAssetAndItsLinesIsSavedByItsFormReloadedAndListed()
        ' The inventory item and the labourer inserted below share the schedule's unique name, so
        ' the line dialogs can pick them out by it and the reload can check the labour name
        ' against it.
        Dim asset = NewAsset(0), jobType = NewJobType()
        Dim name = "Grease " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Scalar("insert into InventoryItem (Code, Description, Active) values (@n, 'Grease', 1)", P("@n", name))
        Scalar("insert into Labourer (Name) values (@n)", P("@n", name))
        Using dlg As New Aldatec.frmAddEditSchedule(Aldatec.frmAddEditSchedule.Operation.Add)
            dlg.Show()
            Ctl(Of TextEdit)(dlg, "txtPMName").Text = name
            Ctl(Of LookUpEdit)(dlg, "cboJobType").EditValue = jobType
            Ctl(Of LookUpEdit)(dlg, "cboJobPriority").EditValue = 1
            Ctl(Of LookUpEdit)(dlg, "cboJobStatus").EditValue = 2
            ' Index 0 is the calendar kind. The query after saving expects it stored as
            ' TimeOrMeter 1, and the list form shows it as "Calendar Based".
            Ctl(Of ComboBoxEdit)(dlg, "cboScheduleType").SelectedIndex = 0
            Ctl(Of LookUpEdit)(dlg, "cboFrequency").EditValue = 3
            Ctl(Of LookUpEdit)(dlg, "cboTriggerType").EditValue = 1
            Ctl(Of SpinEdit)(dlg, "spEveryUnit").EditValue = 6
            Ctl(Of SpinEdit)(dlg, "spTriggerUnit").EditValue = 7
            Ctl(Of DateEdit)(dlg, "dtFirstStartDate").EditValue = Today
            ' Setting chk on the bound item selects the asset without clicking the grid. Single
            ' requires the new asset to appear exactly once in the list.
            CType(Ctl(Of DevExpress.XtraGrid.GridControl)(dlg, "gridAsset").DataSource, BindingList(Of PMSchedule_AssetList)).Single(Function(a) a.IDAsset = asset).chk = True
            ' Each OnDialog handler is registered before the button press that brings up that
            ' dialog, and it fills in and confirms the dialog.
            OnDialog(Of Aldatec.frmAddEditScheduleInstruction)(Sub(f)
                                                                  Ctl(Of MemoEdit)(f, "txtText").Text = "Grease the pins"
                                                                  Press(f, "btnAdd")
                                                              End Sub)
            Press(dlg, "bbAdd")
            ' The quantity 2 entered here comes back on reload as EstQty 2.0. The labour line
            ' below is added with 1.5.
            OnDialog(Of Aldatec.frmAddEditScheduleInventory)(Sub(f) PickAndAdd(f, "cboInventory", Function(i As InventoryItem) i.Code = name, 2))
            Press(dlg, "bbAddInventory")
            OnDialog(Of Aldatec.frmAddEditScheduleLabour)(Sub(f) PickAndAdd(f, "cboLabour", Function(l As Labourer) l.Name = name, 1.5))
            Press(dlg, "cmdAddLabour")
            ' The result is checked while the dialog is still open. Only after that do the queries
            ' below look for what it saved.
            Press(dlg, "btnAdd")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        ' The schedule is found by its unique name together with every value entered: kind index 0
        ' saved as 1, frequency 3, every 6 and trigger 7.
        Dim id = CLng(Scalar("select PMScheduleID from PMSchedule where PMName=@n and TimeOrMeter=1 and EveryUnit=6 and TimeMeterFrequencyTypeID=3 and TriggerUnit=7", P("@n", name)))
        Assert.Equal(asset, CInt(Scalar("select IDAsset from PMAssetLink where PMScheduleID=@s", P("@s", id))))
        Assert.Equal("Grease the pins", Scalar("select Description from PMInstruction where PMScheduleID=@s and SeqNo=1", P("@s", id)))
        ' Reopening in Edit mode with the saved ID shows that the name, the inventory quantity and
        ' the labour line are read back from the database, not kept from the first dialog.
        Using dlg As New Aldatec.frmAddEditSchedule(Aldatec.frmAddEditSchedule.Operation.Edit, CInt(id))
            dlg.Show()
            Assert.Equal(name, Ctl(Of TextEdit)(dlg, "txtPMName").Text)
            Assert.Equal(2.0, CType(Ctl(Of DevExpress.XtraGrid.GridControl)(dlg, "gridInventory").DataSource, BindingList(Of PMSchedule_PMInventory)).Single().EstQty)
            Assert.Equal(name, CType(Ctl(Of DevExpress.XtraGrid.GridControl)(dlg, "griLabour").DataSource, BindingList(Of PMSchedule_PMLabour)).Single().Name)
        End Using

        ' DoEvents lets pending messages run so the list's grid is filled before its rows are
        ' read.
        Using list As New Aldatec.frmManagePMForm()
            list.Show()
            Application.DoEvents()
            Dim row = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(list, "griList")).Single(Function(r) r("PMName").ToString() = name)
            Assert.Equal("Calendar Based", row("TimeOrMeter"))
        End Using
    End Sub

    <Fact>
    Public Sub InstructionsSavedAsTemplateLoadIntoAnotherSchedule()
        Dim asset = NewAsset(0), jobType = NewJobType()
        Dim template = "Tpl " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using dlg As New Aldatec.frmAddEditSchedule(Aldatec.frmAddEditSchedule.Operation.Add)
            dlg.Show()
            Ctl(Of LookUpEdit)(dlg, "cboJobType").EditValue = jobType
            CType(Ctl(Of DevExpress.XtraGrid.GridControl)(dlg, "gridAsset").DataSource, BindingList(Of PMSchedule_AssetList)).Single(Function(a) a.IDAsset = asset).chk = True
            ' The instruction is added straight to the grid's BindingList, so no instruction
            ' dialog is needed before saving the template.
            CType(Ctl(Of DevExpress.XtraGrid.GridControl)(dlg, "gridInstruction").DataSource, BindingList(Of PMInstruction)).Add(New PMInstruction With {.SeqNo = 1, .Description = "Check tracks"})
            ' The name typed into the input dialog becomes the TemplateName that the count below
            ' checks, together with the chosen job type.
            OnDialog(Of Aldatec.AskForInputDialog)(Sub(f)
                                                      Ctl(Of TextEdit)(f, "txtSearchValue").Text = template
                                                      Press(f, "btnOk")
                                                  End Sub)
            Press(dlg, "bbiSaveTemplate")
        End Using
        Assert.Equal(1L, CLng(Scalar("select count(*) from JobInstructionTemplate where TemplateName=@t and JobTypeID=@j", P("@t", template), P("@j", jobType))))

        ' A second, unsaved schedule of the same job type shows that the template is stored apart
        ' from the schedule that created it.
        Using dlg As New Aldatec.frmAddEditSchedule(Aldatec.frmAddEditSchedule.Operation.Add)
            dlg.Show()
            Ctl(Of LookUpEdit)(dlg, "cboJobType").EditValue = jobType
            ' IsSelected is set on every listed row: true only for this template and false for the
            ' rest, so exactly one template is loaded.
            OnDialog(Of Aldatec.SearchJobInstructionTemplate)(Sub(f)
                                                                 For Each r In CType(Ctl(Of DevExpress.XtraGrid.GridControl)(f, "gcTemplates").DataSource, DataTable).Rows.Cast(Of DataRow)()
                                                                     r("IsSelected") = r("TemplateName").ToString() = template
                                                                 Next
                                                                 Press(f, "btnOk")
                                                             End Sub)
            Press(dlg, "bbiLoadTemplate")
            Dim loaded = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(dlg, "gridInstruction").DataSource, BindingList(Of PMInstruction))
            ' The whole list is compared, so loading must give the one saved instruction with no
            ' extra or duplicate lines.
            Assert.Equal({"Check tracks"}, loaded.Select(Function(i) i.Description).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DateScheduleRaisesItsAlertOnlyOnceTheTriggerReachesTheDueDateAndThePanelListsIt()
        Dim asset = NewAsset(0)
        ' The schedule is time-based, every 10, with a trigger of 3 and a first date 5 days away.
        ' Five days out is beyond a trigger of 3, so the first run raises nothing. After the
        ' trigger is raised to 5, the due date falls within reach.
        Dim id = NewSchedule(asset, 1, 10, 1, 3, Today.AddDays(5))
        PMScheduleAlert.CreateAlerts()
        Assert.Null(OpenAlert(asset))

        Scalar("update PMSchedule set TriggerUnit=5 where PMScheduleID=@s", P("@s", id))
        PMScheduleAlert.CreateAlerts()
        ' Running a second time must not add another alert. The count below stays 1 and the
        ' scheduled date stays the first start date.
        PMScheduleAlert.CreateAlerts()
        Assert.Equal(Today.AddDays(5), CDate(Scalar("select ScheduledDate from PMAlert where IDAsset=@a", P("@a", asset))))
        Assert.Equal(1L, CLng(Scalar("select count(*) from PMAlert where IDAsset=@a", P("@a", asset))))
        Using host As New Form()
            Dim rows = GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(AlertPanel(host), "gridAlert"))
            ' The due date is still 5 days ahead, so the panel must list the alert as not overdue.
            Assert.Contains(rows, Function(r) CLng(r("PMAlertId")) = OpenAlert(asset).Value AndAlso Not CBool(r("isOverDue")))
        End Using
    End Sub

    <Fact>
    Public Sub MeterScheduleRaisesItsAlertOnlyOnceTheReadingComesWithinTheTrigger()
        Dim asset = NewAsset(400)
        ' The schedule is meter-based, every 500 with a trigger of 50, so from 0 it is due at 500.
        ' At a reading of 400 it is 100 short, which is more than 50, so no alert is raised. At
        ' 460 it is 40 short and the alert opens with ScheduledMeter 500.
        NewSchedule(asset, 2, 500, 4, 50)
        PMScheduleAlert.CreateAlerts()
        Assert.Null(OpenAlert(asset))

        Scalar("update Asset set Reading=460 where IDAsset=@a", P("@a", asset))
        PMScheduleAlert.CreateAlerts()
        Assert.Equal(500D, CDec(Scalar("select ScheduledMeter from PMAlertOpen where IDAsset=@a", P("@a", asset))))
        ' No new CreateAlerts run follows this update. GetAlertList must therefore judge overdue
        ' from the current reading of 510, which is past 500.
        Scalar("update Asset set Reading=510 where IDAsset=@a", P("@a", asset))
        Assert.True(CBool(PMScheduleAlert.GetAlertList().Select("PMAlertId=" & OpenAlert(asset).Value)(0)("isOverDue")))
    End Sub

    <Fact>
    Public Sub JobCreatedFromAnAlertTakesTheScheduleInstructionsLeavesThePanelAndOpensWithItsSupplier()
        Dim asset = NewAsset(0)
        ' The schedule is time-based with a first date of today and every and trigger set to 1, so
        ' one CreateAlerts run opens an alert at once, as the .Value below requires.
        NewSchedule(asset, 1, 1, 2, 1, Today)
        PMScheduleAlert.CreateAlerts()
        Dim alert = OpenAlert(asset).Value
        Using host As New Form()
            Dim panel = AlertPanel(host)
            FocusAlert(panel, alert)
            Dim refreshed = False
            AddHandler panel.refreshJob, Sub() refreshed = True
            OnDialog(Of Aldatec.frmCreateJobFromAlert)(Sub(f) Press(f, "btnAddUpdate"))
            Press(panel, "cmdCreateJob")
            Assert.True(refreshed)
            ' Only attached rows count. A row the grid still returns in the Detached state no
            ' longer belongs to the table.
            Assert.DoesNotContain(GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(panel, "gridAlert")), Function(r) r.RowState <> DataRowState.Detached AndAlso CLng(r("PMAlertId")) = alert)
        End Using
        Dim job = CLng(Scalar("select JobID from Job where PMAlertId=@p and IDAsset=@a", P("@p", alert), P("@a", asset)))
        Assert.Equal("Change the oil", Scalar("select Description from JobInstruction where JobID=@j", P("@j", job)))
        ' Once the job exists, the alert is no longer open for the asset.
        Assert.Null(OpenAlert(asset))
        Dim supplier = Scalar("select s.Name from Asset a inner join Supplier s on s.SupplierID = a.SupplierID where a.IDAsset=@a", P("@a", asset))
        Dim boxes As New List(Of String)
        Using f As New Aldatec.frmJob(job, Aldatec.frmJob.Operation.Edit)
            Dim cbo = Ctl(Of LookUpEdit)(f, "cboSupplier")
            ' Any form shown while the job loads is recorded and answered with OK, so the loop
            ' cannot hang on it, and the test then requires that none appeared.
            Using OnDialog(Of Form)(Sub(d)
                                        boxes.Add(d.Text)
                                        d.DialogResult = DialogResult.OK
                                    End Sub)
                f.Show()
                Dim wait = Stopwatch.StartNew()
                ' The loop waits up to 10 seconds for the supplier lookup to be filled or a dialog
                ' to show, whichever comes first.
                While cbo.EditValue Is Nothing AndAlso boxes.Count = 0 AndAlso wait.ElapsedMilliseconds < 10000
                    Application.DoEvents()
                End While
            End Using
            Assert.Empty(boxes)
            Assert.Equal(supplier, cbo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AlertDismissedWithAReasonIsRemovedWithIt()
        Dim asset = NewAsset(0)
        NewSchedule(asset, 1, 1, 2, 1, Today)
        PMScheduleAlert.CreateAlerts()
        Dim alert = OpenAlert(asset).Value
        Using host As New Form()
            Dim panel = AlertPanel(host)
            FocusAlert(panel, alert)
            ' The text typed into the note dialog is the reason stored as RemovedNote.
            OnDialog(Of Aldatec.frmEnterLongNote)(Sub(f)
                                                     Ctl(Of MemoEdit)(f, "txtText").Text = "Asset sold"
                                                     Press(f, "btnAdd")
                                                 End Sub)
            Press(panel, "cmdRemoveJob")
        End Using
        Assert.Equal("Asset sold", Scalar("select RemovedNote from PMAlert where PMAlertId=@p and isRemoved=1 and RemovedBy=1", P("@p", alert)))
        Assert.Null(OpenAlert(asset))
    End Sub

    <Fact>
    Public Sub ScheduleViewColoursTheDaysOfAJobAndItsTooltipNamesIt()
        Dim asset = NewAsset(0)
        ' The job starts tomorrow and finishes the day after, so exactly two day cells are
        ' coloured.
        Scalar("insert into Job (IDAsset, JobStatusID, Description, DTSDate, DTFDate, IsArchived) values (@a, 2, 'Replace hoses', @s, @f, 0)", P("@a", asset), P("@s", Today.AddDays(1)), P("@f", Today.AddDays(2)))
        Using frm As New Aldatec.frmSchedule()
            frm.Show()
            Dim grid = Ctl(Of DataGridView)(Ctl(Of Aldatec.ctrSchedule)(frm, "CtrSchedule1"), "gridSchedule")
            Dim wait = Stopwatch.StartNew()
            ' Rows are matched by their Tag holding the asset ID. The loop waits up to 10 seconds
            ' for the view to fill.
            While Not grid.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CInt(r.Tag) = asset) AndAlso wait.ElapsedMilliseconds < 10000
                Application.DoEvents()
            End While
            Dim row = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Tag) = asset)
            ' The four cells after the first two are expected to read empty, yellow, yellow,
            ' empty, so only the job's two days are coloured.
            Assert.Equal({Color.Empty, Color.Yellow, Color.Yellow, Color.Empty}, row.Cells.Cast(Of DataGridViewCell)().Skip(2).Take(4).Select(Function(c) c.Style.BackColor).ToArray())
            ' The mouse-enter handler is called directly for column 3, the first yellow cell,
            ' which sets the tooltip read below.
            Run(Ctl(Of Aldatec.ctrSchedule)(frm, "CtrSchedule1"), "gridSchedule_CellMouseEnter", grid, New DataGridViewCellEventArgs(3, row.Index))
            Assert.Contains("Replace hoses", row.Cells(3).ToolTipText)
        End Using
    End Sub

    <Fact>
    Public Sub WorkspaceCountsTheOpenAlertsAndItsQuickButtonAsksForAPMSchedule()
        Dim asset = NewAsset(0)
        NewSchedule(asset, 1, 1, 2, 1, Today)
        PMScheduleAlert.CreateAlerts()
        Using dash As New Aldatec.frmDashboard()
            Dim clicked As New List(Of Aldatec.ctrWidgetWorkspace.enuWorkspaceFunction)
            AddHandler dash.WorkSpaceFunctionClick, Sub(f) clicked.Add(f)
            dash.Show()
            Application.DoEvents()
            ' The count is taken after the dashboard has loaded. The "#,##0" format adds group
            ' separators, so 1234 would show as "1,234" under a comma-grouping culture.
            Dim count = CLng(Scalar("select count(*) from PMAlertOpen"))
            Dim alerts = Ctl(Of DevExpress.XtraBars.Docking2010.Views.Widget.Document)(dash, "docAlert").Control
            Assert.Equal(String.Format("{0:#,##0}", count), Ctl(Of LabelControl)(alerts, "LabelControl1").Text)
            Dim workspace = Ctl(Of DevExpress.XtraBars.Docking2010.Views.Widget.Document)(dash, "docWorkSpace").Control
            Press(workspace, "cmdAddPMSchedule")
            ' One press must raise WorkSpaceFunctionClick exactly once, carrying enuAddPMSchedule.
            Assert.Equal({Aldatec.ctrWidgetWorkspace.enuWorkspaceFunction.enuAddPMSchedule}, clicked.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub WorkspaceReloadRefreshesEveryCount()
        Using dash As New Aldatec.frmDashboard()
            dash.Show()
            Application.DoEvents()
            ' The job is saved after the first load and finishes the day before it starts, so at
            ' least one count has changed and ReloadMe must pick it up.
            Job.Save(New Job With {.JobStatusID = 2, .JobPriorityID = 1, .DTSDate = Today, .DTFDate = Today.AddDays(-1), .Description = "Overdue"}, GlobalApp.UsUserID)
            dash.ReloadMe()
            Dim docs = Ctl(Of DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView)(dash, "WidgetView1").Documents
            For Each item In DashboardItem.getDashboardItems()
                ' Each widget is found by a Tag equal to its item type as text. Single requires
                ' exactly one widget for each dashboard item.
                Dim widget = docs.Single(Function(d) CStr(d.Tag) = CStr(item.ItemType)).Control
                Assert.Equal(String.Format("{0:#,##0}", item.ItemValue), Ctl(Of LabelControl)(widget, "LabelControl1").Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub NoteAddedThroughTheNotesPanelIsListedForItsDay()
        Dim title = "Yard " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using host As New Form()
            Dim notes As New Aldatec.ctrNotes With {.Dock = DockStyle.Fill}
            host.Controls.Add(notes)
            host.Show()
            notes.InitMe()
            ' The notes control is loaded, refreshed and given its security settings in that order
            ' before the add button is pressed.
            notes.RefreshMe()
            notes.ApplySecurity()
            OnDialog(Of Aldatec.AddEditNote)(Sub(f)
                                                Ctl(Of TextEdit)(f, "txtTitle").Text = title
                                                Ctl(Of MemoEdit)(f, "memoDetails").Text = "Gate code changed"
                                                Press(f, "btnAdd")
                                            End Sub)
            Press(notes, "cmdAdd")
            ' The new note must appear in the grid with both its title and its details, without
            ' reopening the panel.
            Assert.Contains(GridRows(Ctl(Of DevExpress.XtraGrid.GridControl)(notes, "gridNotes")), Function(r) r("Title").ToString() = title AndAlso r("Details").ToString() = "Gate code changed")
        End Using
    End Sub

End Class
