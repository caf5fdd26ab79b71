Imports Aldatec

' The job panel and form, the instruction, labour, inventory and note tabs
' with their dialogs, deleting and bulk-changing jobs, job sub-types and instruction templates.
Public Class JobTabTests
    Inherits FormAccess

    Public Sub New()
        ' xUnit builds a new instance of the class for each test, so every test in this class
        ' starts from a fresh administrator login.
        LoginAsAdministrator()
    End Sub

    ''' <summary>
    ''' Adds one instruction through the add dialog. The dialog's steps are registered before the
    ''' toolbar button that opens it is pressed. They fill in the description and an 08:00 due start
    ''' time, then press the dialog's add button.
    ''' </summary>
    Private Sub AddInstruction(ctr As ctrJobInstruction, text As String)
        OnDialog(Of AddEditJobInstruction)(Sub(f)
                                               Ctl(Of Control)(f, "txtDescription").Text = text
                                               Ctl(Of DevExpress.XtraEditors.TimeEdit)(f, "timeDueStartTime").EditValue = Today.AddHours(8)
                                               Press(f, "btnAddEdit")
                                           End Sub)
        Press(ctr, "bbiAddJobInstruction")
    End Sub

    <Fact>
    Public Sub InstructionsAreAddedInSequenceAndMovedUp()
        ' The first argument of NewJob becomes the job's status ID, as the bulk-change test checks
        ' when it expects status 2 on a job made this way.
        Dim jobId = CInt(NewJob(2, Today))
        Using ctr As New ctrJobInstruction()
            ctr.InitMe(jobId, False)
            AddInstruction(ctr, "Drain oil")
            AddInstruction(ctr, "Replace filter")
            ' seq is a function rather than a value, so each call reads the database again after
            ' the latest step. Each entry joins SeqNo and Description, so one comparison checks
            ' both the numbering and the order.
            Dim seq = Function() JobInstruction.getByJobID(jobId).OrderBy(Function(i) i.SeqNo).Select(Function(i) i.SeqNo & " " & i.Description).ToArray()
            Assert.Equal({"1 Drain oil", "2 Replace filter"}, seq())
            ' The grid must show both instructions as well as the database holding them.
            Assert.Equal(2, Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(ctr, "vwMain").RowCount)

            ' Row handle 1 is the second row, "Replace filter". Moving it up swaps the two
            ' sequence numbers, so it becomes 1 and "Drain oil" becomes 2.
            Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(ctr, "vwMain").FocusedRowHandle = 1
            Press(ctr, "bbiMoveUpJobInstruction")
            Assert.Equal({"1 Replace filter", "2 Drain oil"}, seq())
        End Using
    End Sub

    <Fact>
    Public Sub EditedInstructionKeepsItsCosts()
        Dim jobId = CInt(NewJob(2, Today))
        ' The instruction is stored directly with an estimated cost of 120 and an actual cost of
        ' 95. The edit dialog below never touches these values, so they must survive its save.
        JobInstruction.Save(New JobInstruction(Nothing) With {.JobID = jobId, .SeqNo = 1, .Description = "Inspect", .DateDueStart = Today, .TimeDueStart = Today.AddHours(8), .EstCost = 120, .ActCost = 95}, GlobalApp.UsUserID)
        Using ctr As New ctrJobInstruction()
            ctr.InitMe(jobId, False)
            ' Only the description is changed in the dialog. With a single instruction in the
            ' grid, the edit button has just that row to open.
            OnDialog(Of AddEditJobInstruction)(Sub(f)
                                                   Ctl(Of Control)(f, "txtDescription").Text = "Inspect hoses"
                                                   Press(f, "btnAddEdit")
                                               End Sub)
            Press(ctr, "bbiEditJobInstruction")
        End Using
        Dim saved = JobInstruction.getByJobID(jobId).Single()
        Assert.Equal("Inspect hoses", saved.Description)
        ' Both costs must come back unchanged after the dialog's save.
        Assert.Equal({120D, 95D}, {saved.EstCost.Value, saved.ActCost.Value})
    End Sub

    <Fact>
    Public Sub InstructionsSavedAsTemplateAreLoadedIntoAnotherJobAfterItsOwn()
        ' The template is saved from the source job under this name and later searched for by it
        ' from the target job.
        Dim name = Unique("Service")
        Dim source = CInt(NewJob(2, Today))
        Dim target = CInt(NewJob(2, Today))
        ' The source job gets two steps, numbered 1 and 2.
        JobInstruction.Save(New JobInstruction(Nothing) With {.JobID = source, .SeqNo = 1, .Description = "Check tyres"}, GlobalApp.UsUserID)
        JobInstruction.Save(New JobInstruction(Nothing) With {.JobID = source, .SeqNo = 2, .Description = "Grease pins"}, GlobalApp.UsUserID)
        ' The target already holds its own step at SeqNo 1, so the loaded steps have to be placed
        ' after it.
        JobInstruction.Save(New JobInstruction(Nothing) With {.JobID = target, .SeqNo = 1, .Description = "Own step"}, GlobalApp.UsUserID)
        Using ctr As New ctrJobInstruction()
            ctr.InitMe(source, False)
            ' The save-as-template button asks for a name; the answer typed here is the template
            ' name searched for below.
            OnDialog(Of AskForInputDialog)(Sub(f)
                                               Ctl(Of Control)(f, "txtSearchValue").Text = name
                                               Press(f, "btnOk")
                                           End Sub)
            Press(ctr, "bbiJobInstructionAddTemplate")

            ' The same control is reinitialised for the target job instead of a new control being
            ' created.
            ctr.InitMe(target, False)
            OnDialog(Of SearchJobInstructionTemplate)(Sub(f)
                                                          Ctl(Of Control)(f, "txtTemplateName").Text = name
                                                          Press(f, "cmdSearch")
                                                          ' The search result table's IsSelected column marks
                                                          ' the templates to load. Only the first row is
                                                          ' marked, which is expected to be the template just
                                                          ' saved.
                                                          Dim rows = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(f, "gcTemplates").DataSource, DataTable)
                                                          rows.Rows(0)("IsSelected") = True
                                                          Press(f, "btnOk")
                                                      End Sub)
            Press(ctr, "bbiJobInstructionLoadTemplate")
        End Using
        Dim seq = JobInstruction.getByJobID(target).OrderBy(Function(i) i.SeqNo).Select(Function(i) i.SeqNo & " " & i.Description).ToArray()
        ' Loaded steps are appended after the job's own and renumbered: own step 1, then the
        ' template's two steps as 2 and 3, in their template order.
        Assert.Equal({"1 Own step", "2 Check tyres", "3 Grease pins"}, seq)
    End Sub

    <Fact>
    Public Sub LabourIsAddedWithTheRateOfItsType()
        Dim jobId = CInt(NewJob(2, Today))
        ' A labour type with an hourly rate of 80, and a labourer of that type to pick in the
        ' dialog.
        Dim typeId = CInt(LabourType.save(New LabourType With {.Code = "FIT", .Description = Unique("Fitter"), .HourlyRate = 80}, GlobalApp.UsUserID))
        Dim labourerId = Labourer.Save(0, 0, typeId, Unique("Sam"), "", "", GlobalApp.UsUserID)
        Using ctr As New ctrJobLabour()
            ctr.InitMe(jobId, False)
            OnDialog(Of AddEditJobLabourForm)(Sub(f)
                                                  Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboLabourType").EditValue = typeId
                                                  Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboLabourer").EditValue = labourerId
                                                  ' The duration is 2.5 hours, and no rate is typed,
                                                  ' so any rate must come from the chosen type.
                                                  Ctl(Of DevExpress.XtraEditors.SpinEdit)(f, "txtEstimatedDuration").EditValue = 2.5D
                                                  Press(f, "btnAddEdit")
                                              End Sub)
            Press(ctr, "bbiAddJobLabour")
            Dim row = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(ctr, "vwMain").GetDataRow(0)
            Assert.Equal(labourerId, CInt(row("LabourerID")))
            ' EstimatedTotal = 80 per hour × 2.5 hours = 200, read from the grid row the control
            ' shows after adding.
            Assert.Equal(200D, CDec(row("EstimatedTotal")))
        End Using
    End Sub

    <Fact>
    Public Sub LabourDueFinishKeepsALaterDateWhenTheStartTimeOrDurationIsSet()
        Dim jobId = CInt(NewJob(2, Today))
        Dim typeId = CInt(LabourType.save(New LabourType With {.Code = "FIT", .Description = Unique("Fitter"), .HourlyRate = 80}, GlobalApp.UsUserID))
        Dim labourerId = Labourer.Save(0, 0, typeId, Unique("Sam"), "", "", GlobalApp.UsUserID)
        Using ctr As New ctrJobLabour()
            ctr.InitMe(jobId, False)
            OnDialog(Of AddEditJobLabourForm)(Sub(f)
                                                  Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboLabourType").EditValue = typeId
                                                  Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboLabourer").EditValue = labourerId
                                                  ' The start is Today at 08:00, lasting 2.5 hours.
                                                  ' The due finish date is typed as two days later.
                                                  Ctl(Of DevExpress.XtraEditors.DateEdit)(f, "dateDueStart").DateTime = Today
                                                  Ctl(Of DevExpress.XtraEditors.DateEdit)(f, "dateDueFinish").DateTime = Today.AddDays(2)
                                                  Ctl(Of DevExpress.XtraEditors.TimeEdit)(f, "timeDueStart").Time = Today.AddHours(8)
                                                  Ctl(Of DevExpress.XtraEditors.SpinEdit)(f, "txtEstimatedDuration").EditValue = 2.5D
                                                  Press(f, "btnAddEdit")
                                              End Sub)
            Press(ctr, "bbiAddJobLabour")
        End Using
        Dim saved = JobLabour.getByJobID(jobId).Single()
        ' The start plus the duration gives 10:30 on the start day. The typed finish date, two
        ' days on, is later than that and is kept; only the time comes from start plus duration.
        Assert.Equal(Today.AddDays(2), saved.DateDueFinish.Value.Date)
        Assert.Equal(New TimeSpan(10, 30, 0), saved.TimeDueFinish.Value.TimeOfDay)
    End Sub

    <Fact>
    Public Sub LabourDueFinishPastMidnightIsOnTheNextDay()
        Dim jobId = CInt(NewJob(2, Today))
        Dim typeId = CInt(LabourType.save(New LabourType With {.Code = "FIT", .Description = Unique("Fitter"), .HourlyRate = 80}, GlobalApp.UsUserID))
        Dim labourerId = Labourer.Save(0, 0, typeId, Unique("Sam"), "", "", GlobalApp.UsUserID)
        Using ctr As New ctrJobLabour()
            ctr.InitMe(jobId, False)
            OnDialog(Of AddEditJobLabourForm)(Sub(f)
                                                  Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboLabourType").EditValue = typeId
                                                  Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboLabourer").EditValue = labourerId
                                                  Ctl(Of DevExpress.XtraEditors.DateEdit)(f, "dateDueStart").DateTime = Today
                                                  ' The start is 22:00 Today, and the duration is 3
                                                  ' hours.
                                                  Ctl(Of DevExpress.XtraEditors.TimeEdit)(f, "timeDueStart").Time = Today.AddHours(22)
                                                  Ctl(Of DevExpress.XtraEditors.SpinEdit)(f, "txtEstimatedDuration").EditValue = 3D
                                                  Press(f, "btnAddEdit")
                                              End Sub)
            Press(ctr, "bbiAddJobLabour")
        End Using
        Dim saved = JobLabour.getByJobID(jobId).Single()
        ' 22:00 + 3 h = 01:00, which crosses midnight, so the finish date moves to Today + 1.
        Assert.Equal(Today.AddDays(1), saved.DateDueFinish.Value.Date)
        Assert.Equal(New TimeSpan(1, 0, 0), saved.TimeDueFinish.Value.TimeOfDay)
    End Sub

    <Fact>
    Public Sub LabourTypeAddedWithPlusIsChosenOnTheLine()
        Dim name = Unique("Welder")
        ' chosen and rate are filled in inside the dialog handlers and checked only after the
        ' labour form has closed.
        Dim chosen As Object = Nothing, rate As Decimal
        Using ctr As New ctrJobLabour()
            ctr.InitMe(CInt(NewJob(2, Today)), False)
            OnDialog(Of AddEditJobLabourForm)(Sub(f)
                                                  ' The labour type dialog's steps are nested inside
                                                  ' the labour form's steps and registered before the
                                                  ' form's plus button is pressed.
                                                  OnDialog(Of AddEditLabourTypeForm)(Sub(t)
                                                                                         Ctl(Of Control)(t, "txtLabourTypeCode").Text = "WLD"
                                                                                         Ctl(Of Control)(t, "txtLabourTypeDescription").Text = name
                                                                                         Ctl(Of DevExpress.XtraEditors.SpinEdit)(t, "spinLabourTypeHourlyRate").Value = 120
                                                                                         Press(t, "btnAddEdit")
                                                                                     End Sub)
                                                  Press(f, "btnAddLabourType")
                                                  ' These are read after the type dialog has closed.
                                                  ' The new type should be selected in the lookup, and
                                                  ' its rate of 120 copied into the estimated rate.
                                                  chosen = Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboLabourType").EditValue
                                                  rate = Ctl(Of DevExpress.XtraEditors.SpinEdit)(f, "txtEstimatedRate").Value
                                                  ' The labour form is closed without adding a line,
                                                  ' so only the lookup and rate state is under test.
                                                  f.Close()
                                              End Sub)
            Press(ctr, "bbiAddJobLabour")
        End Using
        ' The new type's ID is read back from the database by its description and compared with
        ' the lookup value.
        Assert.Equal(CInt(Scalar("select LabourTypeID from LabourType where Description=@p0", name)), CInt(chosen))
        Assert.Equal(120D, rate)
    End Sub

    <Fact>
    Public Sub NoteIsAddedAndDeleted()
        Dim jobId = CInt(NewJob(2, Today))
        Using ctr As New ctrJobNote()
            ctr.InitMe(jobId, False)
            OnDialog(Of AddEditJobNote)(Sub(f)
                                            Ctl(Of Control)(f, "txtSubject").Text = "Parts ordered"
                                            Ctl(Of Control)(f, "memoDescription").Text = "Due Friday"
                                            Press(f, "btnAdd")
                                        End Sub)
            Press(ctr, "bbiAddNote")
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(ctr, "vwMain")
            Assert.Equal("Parts ordered", view.GetDataRow(0)("Subject"))

            ' The confirmation box, matched by its "Confirm Delete" title, is answered Yes so the
            ' note is deleted.
            OnDialog(Of Form)(Sub(d) d.DialogResult = DialogResult.Yes, "Confirm Delete")
            Press(ctr, "bbiDeleteNote")
            ' The note must leave both the grid and the database.
            Assert.Equal(0, view.RowCount)
            Assert.Equal(0, JobNote.SelectAll_ByJobID(jobId).Rows.Count)
        End Using
    End Sub

    ''' <summary>Double-clicks the first row of owner's grid; returns whether the dialog T opened.</summary>
    Private Shared Function DoubleClickOpens(Of T As Form)(owner As Control) As Boolean
        ' opened turns true only if a T dialog appears. The handler closes that dialog so the
        ' double-click returns to the test.
        Dim opened = False
        OnDialog(Of T)(Sub(f)
                           opened = True
                           f.Close()
                       End Sub)
        ' The double-click is raised on the DataGridView inside the owner's "gridMain" control by
        ' naming its protected OnDoubleClick method. First throws if that control holds no
        ' DataGridView.
        Run(Ctl(Of DevExpress.XtraGrid.GridControl)(owner, "gridMain").Controls.OfType(Of DataGridView)().First(), "OnDoubleClick", EventArgs.Empty)
        Return opened
    End Function

    <Fact>
    Public Sub DoubleClickingARowOpensItsDialog()
        Dim jobId = CInt(NewJob(2, Today))
        ' One row of each kind is stored, so every grid below has a first row to double-click.
        Dim itemId = NewID("insert into InventoryItem (Active, Code, Description) values (1, @p0, 'Filter')", Unique("F"))
        ' A job type is added so the job types window lists at least one row.
        NewID("insert into JobType (TypeCode, TypeDescription) values ('RP', @p0)", Unique("Repair"))
        JobInstruction.Save(New JobInstruction(Nothing) With {.JobID = jobId, .SeqNo = 1, .Description = "Inspect"}, GlobalApp.UsUserID)
        JobLabour.save(0, jobId, 0, GlobalApp.UsUserID, 1, 0, 0, 0, 0, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, "")
        JobInventory.save(New JobInventory(Nothing) With {.JobID = jobId, .InventoryItemID = itemId}, GlobalApp.UsUserID)
        JobNote.save(New JobNote With {.JobID = jobId, .Subject = "x", .Description = "y"}, GlobalApp.UsUserID)
        ' All five screens stay alive together and are disposed at the end of the Using block.
        Using instructions As New ctrJobInstruction(), labour As New ctrJobLabour(), inventory As New ctrJobInventory(), notes As New ctrJobNote(), types As New frmJobTypes()
            instructions.InitMe(jobId, False) : labour.InitMe(jobId, False) : inventory.InitMe(jobId, False) : notes.InitMe(jobId, False)
            ' The job types window is a form and is shown. The four tab controls are only
            ' initialised with the job.
            types.Show()
            Assert.True(DoubleClickOpens(Of AddEditJobInstruction)(instructions))
            Assert.True(DoubleClickOpens(Of AddEditJobLabourForm)(labour))
            Assert.True(DoubleClickOpens(Of AddEditJobInventoryForm)(inventory))
            Assert.True(DoubleClickOpens(Of AddEditJobNote)(notes))
            Assert.True(DoubleClickOpens(Of frmAddEditJobType)(types))
        End Using
    End Sub

    <Fact>
    Public Sub ReadOnlyTabsOfferNoAdd()
        Using ctr As New ctrJobNote()
            ' The second InitMe argument is True here, where the other tests pass False. With it,
            ' the add button of the notes tab must be disabled.
            ctr.InitMe(CInt(NewJob(2, Today)), True)
            Assert.False(Ctl(Of DevExpress.XtraBars.BarButtonItem)(ctr, "bbiAddNote").Enabled)
        End Using
    End Sub

End Class

''' <summary>
''' Tests of the full job form and what it hosts: creating and editing jobs, labour lines picked
''' from lists, per-area rights on its buttons, the detail panel, the photo viewer, and inventory
''' lines with the stock they draw on.
''' </summary>
Public Class JobFormTests
    Inherits FormAccess

    Public Sub New()
        LoginAsAdministrator()
    End Sub

    ''' <summary>
    ''' Waits for a condition while window messages are processed: at most 100 rounds of DoEvents
    ''' and a 50 ms sleep, about 5 s in all. It returns quietly when time runs out, so the caller's
    ''' next step or assertion reports the failure.
    ''' </summary>
    Private Shared Sub Pump(done As Func(Of Boolean))
        For i = 1 To 100
            Application.DoEvents()
            If done() Then Return
            Threading.Thread.Sleep(50)
        Next
    End Sub

    <Fact>
    Public Sub JobIsCreatedThroughTheJobFormAndStaysOpenForEditing()
        Dim typeId = NewID("insert into JobType (TypeCode, TypeDescription) values ('BD', @p0)", Unique("Breakdown"))
        Dim idAsset = NewAsset()
        Using f As New frmJob()
            f.Show()
            Dim jobType = Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "cboJobType")
            ' The job type list can still be empty right after Show. Waiting until it has a data
            ' source lets the value set next find its row.
            Pump(Function() jobType.Properties.DataSource IsNot Nothing)
            jobType.EditValue = typeId
            ' The asset is picked by a click on its row in the asset list, as the mouse clicks.
            Dim asset = Ctl(Of DevExpress.XtraEditors.GridLookUpEdit)(f, "cboAsset")
            ' The popup is opened so its grid has displayed rows to click on.
            asset.ShowPopup()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "vwAsset")
            Dim table = Ctl(Of DataGridView)(view.GridControl, "Table")
            ' Each displayed index is mapped to a row handle before the IDAsset value is read.
            ' First throws if the new asset is not in the list.
            Dim i = Enumerable.Range(0, table.Rows.Count).First(Function(r) CBool(view.GetRowCellValue(view.GetVisibleRowHandle(r), "IDAsset") = idAsset))
            ' Scrolling the row into view first makes GetRowDisplayRectangle give its real place,
            ' so the click lands on that row.
            table.FirstDisplayedScrollingRowIndex = i
            Dim row = table.GetRowDisplayRectangle(i, False)
            ' The click point is half the row's width across and the middle of the row's height
            ' down.
            Dim click As New MouseEventArgs(MouseButtons.Left, 1, row.Width \ 2, row.Y + row.Height \ 2, 0)
            ' Down, up and click are raised in the order the mouse produces them.
            For Each m In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
                Run(table, m, click)
            Next
            ' Picking a row should close the popup; the form is not used until it has.
            Pump(Function() Not asset.IsPopupOpen)
            Ctl(Of Control)(f, "txtDescription").Text = "Replace hoses"
            Press(f, "btnAddUpdate")
            ' GetBookingInfo.JobID is the ID of the job the form has just saved, used to read it
            ' back.
            Dim saved = Job.GetObject(f.GetBookingInfo.JobID)
            Assert.Equal({typeId, idAsset}, {saved.JobTypeID, saved.IDAsset})
            Assert.Equal("Replace hoses", saved.Description)
            ' After the first save the title switches to the edit form with the new ID, which
            ' shows the form stayed open for editing.
            Assert.Equal("Edit Job #" & saved.JobID, f.Text)
            f.DialogResult = DialogResult.OK
        End Using
    End Sub

    <Fact>
    Public Sub EditedJobIsSavedAndItsReadingUpdated()
        Dim idAsset = NewAsset()
        Dim jobId = CInt(NewJob(2, Today, idAsset))
        Dim refreshed As Integer
        Using f As New frmJob(jobId, frmJob.Operation.Edit)
            ' refreshSub is called with the ID of the saved job. It is captured here to check that
            ' the form reports the save.
            f.refreshSub = Sub(id) refreshed = id
            f.Show()
            Dim description = Ctl(Of Control)(f, "txtDescription")
            ' The form is used only once it shows the job's stored description, "start test", the
            ' same text the detail panel test expects for a job made by NewJob.
            Pump(Function() description.Text = "start test")
            Ctl(Of DevExpress.XtraEditors.SpinEdit)(f, "spCurrentReading").EditValue = 1250D
            ' The box titled "Update reading" is answered OK so the reading of 1250 is stored for
            ' the asset.
            OnDialog(Of Form)(Sub(d) d.DialogResult = DialogResult.OK, "Update reading")
            Press(f, "cmdUpdateReading")
            description.Text = "Checked"
            Press(f, "btnAddUpdate")
        End Using
        Assert.Equal(jobId, refreshed)
        Assert.Equal("Checked", Job.GetObject(jobId).Description)
        ' The asset's current reading must now be the 1250 entered on the form.
        Assert.Equal(1250D, Reading.getCurrentReading(idAsset))
    End Sub

    <Fact>
    Public Sub EditedJobKeepsItsStreetType()
        Dim street = Unique("Quarry")
        ' A street reference row gives the street the type Rd, so the form can find the job's
        ' street when it loads.
        Scalar("insert into UBDRef (StreetName, StreetType, Suburb, Page, Loc1, Loc2) values (@p0, 'Rd', 'Rockdale', '12', 'B', 4)", street)
        ' The job is stored directly with status 2, priority 1 and street type Rd.
        Dim jobId = CInt(Job.Save(New Job With {.JobStatusID = 2, .JobPriorityID = 1, .DTSDate = Today, .IDAsset = NewAsset(), .Description = "start test", .StreetName = street, .StreetType = "Rd", .Suburb = "Rockdale"}, GlobalApp.UsUserID))
        Using f As New frmJob(jobId, frmJob.Operation.Edit)
            f.Show()
            Dim description = Ctl(Of Control)(f, "txtDescription")
            Pump(Function() description.Text = "start test")
            ' The job is saved with no changes; the street type must still be Rd after this round
            ' trip through the form.
            Press(f, "btnAddUpdate")
        End Using
        Assert.Equal("Rd", Job.GetObject(jobId).StreetType)
    End Sub

    <Fact>
    Public Sub LabourerPickedFromTheListIsSavedWithTheLabourLine()
        Dim typeName = Unique("Mechanic")
        Dim typeId = CInt(LabourType.save(New LabourType With {.Code = "MEC", .Description = typeName, .HourlyRate = 95}, GlobalApp.UsUserID))
        Dim name = Unique("Sam Spanner")
        Dim labourerId = Labourer.Save(0, 0, typeId, name, "", "", GlobalApp.UsUserID)
        Dim jobId = CInt(NewJob(2, Today, NewAsset()))
        ' A click on a row of a lookup's list sets the value that row holds in the ValueMember column.
        Dim pick = Sub(lookup As DevExpress.XtraEditors.LookUpEdit, column As String, text As String)
                       ' Single requires exactly one list row with that text in the given column,
                       ' and throws otherwise.
                       Dim row = CType(lookup.Properties.DataSource, DataTable).AsEnumerable().Single(Function(r) CStr(r(column)) = text)
                       lookup.EditValue = row(lookup.Properties.ValueMember)
                   End Sub
        Dim said As String = Nothing
        Using f As New frmJob(jobId, frmJob.Operation.Edit)
            f.Show()
            Dim description = Ctl(Of Control)(f, "txtDescription")
            Pump(Function() description.Text = "start test")
            ' The labour tab is selected before its add button on the form is pressed.
            Ctl(Of DevExpress.XtraLayout.TabbedControlGroup)(f, "Tabs").SelectedTabPage = Ctl(Of DevExpress.XtraLayout.LayoutControlGroup)(f, "tabLabour")
            OnDialog(Of AddEditJobLabourForm)(Sub(d)
                                                  pick(Ctl(Of DevExpress.XtraEditors.LookUpEdit)(d, "cboLabourType"), "Description", typeName)
                                                  pick(Ctl(Of DevExpress.XtraEditors.LookUpEdit)(d, "cboLabourer"), "Name", name)
                                                  ' The start is Today at 07:30, lasting 2 hours, with
                                                  ' the type and labourer picked from their lists.
                                                  Ctl(Of DevExpress.XtraEditors.DateEdit)(d, "dateDueStart").DateTime = Today
                                                  Ctl(Of DevExpress.XtraEditors.TimeEdit)(d, "timeDueStart").Time = Today.AddHours(7.5)
                                                  Ctl(Of DevExpress.XtraEditors.SpinEdit)(d, "txtEstimatedDuration").EditValue = 2D
                                                  ' An error box is closed and its text kept; the dialog it leaves open is closed.
                                                  Dim errorBox = OnDialog(Of Form)(Sub(box)
                                                                                       ' BoxText reads the error box's message, which is
                                                                                       ' kept for the assertion after the form closes.
                                                                                       said = BoxText(box)
                                                                                       box.DialogResult = DialogResult.OK
                                                                                   End Sub)
                                                  Press(d, "btnAddEdit")
                                                  errorBox.Dispose()
                                                  If d.Visible Then d.Close()
                                              End Sub)
            Press(f, "bbiAddJobLabour")
        End Using
        ' said is the failure message, so an unexpected error box shows its text in the test
        ' output.
        Assert.True(said Is Nothing, said)
        Dim saved = JobLabour.getByJobID(jobId).Single()
        Assert.Equal(labourerId, saved.LabourerID)
        ' 95 per hour × 2 hours = 190, and 07:30 + 2 h = 09:30.
        Assert.Equal(190D, saved.EstimatedTotal.Value)
        Assert.Equal(New TimeSpan(9, 30, 0), saved.TimeDueFinish.Value.TimeOfDay)
    End Sub

    <Fact>
    Public Sub InventoryAndNoteButtonsFollowTheirOwnRightsNotTheLabourRights()
        ' A user with every labour right but only the view right on jobs, inventory and notes.
        Dim uid = NewID("insert into [User] (UserName, Password, FullName, AccountLocked, IsAdministrator) values (@p0, '', @p0, 0, 0)", Unique("u")), gid = 0
        ' gid is passed in at 0 and used after this call as the group's ID in the inserts below.
        Library.NewSecurity.Security.SaveGroup(gid, Unique("group"), 1, 1)
        Scalar("insert into Sec_UserGroup (GroupID, UserID) values (@p0, @p1)", gid, uid)
        ' The insert…select writes one permission row for each of the four named areas found in
        ' Sec_FunctionAreas: 15 for JobLabour and 1 for each other area.
        Scalar("insert into Sec_GroupPermission (GroupID, FunctionID, PermissionBitWise) select @p0, id, case Name when 'JobLabour' then 15 else 1 end from Sec_FunctionAreas where Name in ('Job', 'JobLabour', 'JobInventory', 'JobNote')", gid)
        ' The session switches from the administrator logged in by the constructor to the new
        ' user, without administrator status.
        GlobalApp.UsUserID = uid
        GlobalApp.isAdministrator = False
        Using f As New frmJob(), detail As New ctrJobDetail()
            f.Show()
            ' The detail panel is initialised with job 0 and the read-only flag.
            detail.InitMe(0, True)
            ' Both the form and the panel must show the same thing: labour add enabled, while each
            ' inventory and note add or delete button is disabled. The item name is given as the
            ' failure message.
            For Each screen As Object In {f, detail}
                Assert.True(Ctl(Of DevExpress.XtraBars.BarItem)(screen, "bbiAddJobLabour").Enabled)
                For Each item In {"bbiAddJobInventory", "bbiDeleteJobInventory", "bbiAddNote", "bbiDeleteNote"}
                    Assert.False(Ctl(Of DevExpress.XtraBars.BarItem)(screen, item).Enabled, item)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DetailPanelShowsTheJobAndItsInstructionsTab()
        Dim jobId = CInt(NewJob(2, Today, NewAsset()))
        JobInstruction.Save(New JobInstruction(Nothing) With {.JobID = jobId, .SeqNo = 1, .Description = "Inspect"}, GlobalApp.UsUserID)
        ' The panel is placed in a shown form so its controls are created before it loads the job.
        Using host As New Form(), detail As New ctrJobDetail()
            host.Controls.Add(detail)
            host.Show()
            detail.InitMe(jobId, True)
            Dim description = Ctl(Of Control)(detail, "mDescription")
            Pump(Function() description.Text = "start test")
            Assert.Equal("start test", description.Text)
            Dim tabs = Ctl(Of DevExpress.XtraTab.XtraTabControl)(detail, "tabcJobDetails")
            ' The instructions tab is selected before its grid's row count is read.
            tabs.SelectedTabPage = Ctl(Of DevExpress.XtraTab.XtraTabPage)(detail, "tabpInstructions")
            Dim instructions = Ctl(Of ctrJobInstruction)(detail, "ctrJobInstruction1")
            Assert.Equal(1, Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(instructions, "vwMain").RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub PhotoViewerRotatesTheImage()
        Using viewer As New frmViewImage()
            ' A 40 × 20 bitmap is used. After one rotation the asserted size is 20 × 40: width and
            ' height swapped, as a quarter turn gives.
            viewer.DisplayImg = New Bitmap(40, 20)
            viewer.Show()
            Press(viewer, "cmdRotate")
            Assert.Equal(New Size(20, 40), Ctl(Of DevExpress.XtraEditors.PictureEdit)(viewer, "PictureEdit1").Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub IssuedInventoryTakesItsActualQuantityOffTheStoresStock()
        Dim jobId = CInt(NewJob(2, Today))
        Dim unitId = NewID("insert into MeasureUnit (MeasureUnitCode, MeasureUnitDescription) values ('EA', 'Each')")
        ' The item costs 12.5 per unit; the store starts with 20 of it in stock.
        Dim itemId = NewID("insert into InventoryItem (Active, Code, Description, MeasureUnitID, Cost) values (1, @p0, 'Hose', @p1, 12.5)", Unique("H"), unitId)
        Dim storeId = NewID("insert into Store (StoreCode, StoreDescription, Active) values ('W1', @p0, 1)", Unique("Workshop"))
        Dim stockId = NewID("insert into InvStock (InventoryItemID, StoreID, StockQuantity) values (@p0, @p1, 20)", itemId, storeId)
        Using ctr As New ctrJobInventory()
            ctr.InitMe(jobId, False)
            OnDialog(Of AddEditJobInventoryForm)(Sub(f)
                                                     Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "lueInventoryItem").EditValue = itemId
                                                     ' Estimated and actual quantities are both 3.
                                                     Ctl(Of DevExpress.XtraEditors.TextEdit)(f, "txtEstQuantity").EditValue = 3
                                                     Ctl(Of DevExpress.XtraEditors.TextEdit)(f, "txtActQuantity").EditValue = 3
                                                     Press(f, "btnAddEdit")
                                                 End Sub)
            Press(ctr, "bbiAddJobInventory")
            ' Issuing the line takes the actual quantity off the store's stock: 20 − 3 = 17.
            Assert.Equal(17.0, InvStock.GetObject(stockId).StockQuantity)

            ' With one line in the grid, the edit button opens it, and only the actual quantity is
            ' raised to 5.
            OnDialog(Of AddEditJobInventoryForm)(Sub(f)
                                                     Ctl(Of DevExpress.XtraEditors.TextEdit)(f, "txtActQuantity").EditValue = 5
                                                     Press(f, "btnAddEdit")
                                                 End Sub)
            Press(ctr, "bbiEditJobInventory")
            ' Only the difference, 5 − 3 = 2, is taken, so stock goes from 17 to 15 rather than
            ' losing the full 5 again.
            Assert.Equal(15.0, InvStock.GetObject(stockId).StockQuantity)
            Dim row = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(ctr, "vwMain").GetDataRow(0)
            ' ActualTotal = 5 × 12.5 = 62.5.
            Assert.Equal({5.0, 62.5}, {CDbl(row("ActualQty")), CDbl(row("ActualTotal"))})
        End Using
    End Sub

    <Fact>
    Public Sub InventoryLineMovedToAnotherStoreGivesTheFirstStoreItsStockBack()
        Dim jobId = CInt(NewJob(2, Today))
        Dim itemId = NewID("insert into InventoryItem (Active, Code, Description, Cost) values (1, @p0, 'Belt', 8)", Unique("B"))
        ' Two stores, each given 10 of the belt in stock below.
        Dim stores = {Unique("Van"), Unique("Depot")}.Select(Function(s) NewID("insert into Store (StoreCode, StoreDescription, Active) values ('S', @p0, 1)", s)).ToArray()
        Dim stockIds = stores.Select(Function(s) NewID("insert into InvStock (InventoryItemID, StoreID, StockQuantity) values (@p0, @p1, 10)", itemId, s)).ToArray()
        Using ctr As New ctrJobInventory()
            ctr.InitMe(jobId, False)
            ' The first pass adds a line at the first store. The second pass edits that same line
            ' to the second store; comparing storeId with stores(0) picks the button.
            For Each storeId In stores
                OnDialog(Of AddEditJobInventoryForm)(Sub(f)
                                                         Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "lueInventoryItem").EditValue = itemId
                                                         Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "lueStores").EditValue = storeId
                                                         Ctl(Of DevExpress.XtraEditors.TextEdit)(f, "txtActQuantity").EditValue = 4
                                                         Press(f, "btnAddEdit")
                                                     End Sub)
                Press(ctr, If(storeId = stores(0), "bbiAddJobInventory", "bbiEditJobInventory"))
            Next
        End Using
        ' First store: 10 − 4, then the 4 is given back when the line moves, leaving 10. Second
        ' store: 10 − 4 = 6. The sequences are compared element by element, in store order.
        Assert.Equal({10.0, 6.0}, stockIds.Select(Function(s) InvStock.GetObject(s).StockQuantity))
    End Sub

    <Fact>
    Public Sub AssociatingAStoreOffersOnlyStoresWithoutStockOfTheItem()
        Dim itemId = NewID("insert into InventoryItem (Active, Code, Description) values (1, @p0, 'Filter')", Unique("F"))
        Dim held = NewID("insert into Store (StoreCode, StoreDescription, Active) values ('A', @p0, 1)", Unique("Held"))
        Dim other = NewID("insert into Store (StoreCode, StoreDescription, Active) values ('B', @p0, 1)", Unique("Other"))
        ' Only the held store has stock of the item.
        NewID("insert into InvStock (InventoryItemID, StoreID, StockQuantity) values (@p0, @p1, 4)", itemId, held)
        Using f As New AddOrAssociateStore(itemId)
            f.Show()
            Dim stores = Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "lueStores")
            ' The store lookup is bound to a list of Store objects; the held store must not be
            ' among them.
            Dim offered = CType(stores.Properties.DataSource, List(Of Store)).Select(Function(s) s.StoreID).ToList()
            Assert.DoesNotContain(held, offered)
            stores.EditValue = other
            Press(f, "btnOk")
            ' CurrentStoreID reports the store picked on the form.
            Assert.Equal(other, f.CurrentStoreID)
        End Using
        ' After OK the item has a stock row in the other store as well as the held one: two rows.
        Assert.Equal(2, InvStock.getAllByInventoryItem(itemId).Count)
    End Sub

End Class

''' <summary>
''' Job deletion and bulk change, called on the Job methods directly rather than through a window.
''' </summary>
Public Class JobListTests
    Inherits FormAccess

    Public Sub New()
        LoginAsAdministrator()
    End Sub

    <Fact>
    Public Sub DeletingJobsRemovesThemWithTheirChildren()
        Dim gone = CInt(NewJob(2, Today))
        Dim kept = CInt(NewJob(2, Today))
        JobNote.save(New JobNote With {.JobID = gone, .Subject = "x", .Description = "y"}, GlobalApp.UsUserID)
        ' The job IDs are passed as text; here a single ID is given.
        Job.deleteManys(gone.ToString(), GlobalApp.UsUserID)
        Assert.Null(Job.GetObject(gone))
        ' The job's note must go with it.
        Assert.Equal(0, JobNote.SelectAll_ByJobID(gone).Rows.Count)
        ' A job not named in the list stays.
        Assert.NotNull(Job.GetObject(kept))
    End Sub

    <Fact>
    Public Sub BulkChangeSetsStatusAndStartDateOfTheChosenJobs()
        Dim a = CInt(NewJob(2, Today))
        Dim b = CInt(NewJob(2, Today))
        Dim other = CInt(NewJob(2, Today))
        ' Status 3 is set on a and b, passed as a comma-separated ID list with no date.
        Job.bulkChange("bulk_status", a & "," & b, 3, Nothing, GlobalApp.UsUserID)
        ' Here the status argument is 0 and the date is 6 May 2030 at 09:30.
        Job.bulkChange("bulk_startdate", a & "," & b, 0, New Date(2030, 5, 6, 9, 30, 0), GlobalApp.UsUserID)
        For Each id In {a, b}
            Assert.Equal(3, Job.GetObject(id).JobStatusID)
            ' DTSDate is expected at midnight of that day, so the 09:30 passed in does not appear
            ' in it.
            Assert.Equal(New Date(2030, 5, 6), Job.GetObject(id).DTSDate)
        Next
        ' The job left out of the list keeps status 2.
        Assert.Equal(2, Job.GetObject(other).JobStatusID)
    End Sub

End Class

''' <summary>
''' Editing a job type to add a sub-type, and instruction templates added and deleted together with
''' their instructions and links.
''' </summary>
Public Class JobTypeAndTemplateTests
    Inherits FormAccess

    Public Sub New()
        LoginAsAdministrator()
    End Sub

    <Fact>
    Public Sub SubTypeIsAddedFromTheJobTypesWindow()
        Dim typeId = NewID("insert into JobType (TypeCode, TypeDescription) values (@p0, @p1)", "RP", Unique("Repair"))
        Using list As New frmJobTypes()
            list.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "vwMain")
            ' The new type's row is focused so the edit button opens it. First throws if the type
            ' is not listed.
            view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).First(Function(h) CInt(view.GetDataRow(h)("JobTypeID")) = typeId)
            OnDialog(Of frmAddEditJobType)(Sub(f)
                                               Dim subTypes = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(f, "griSubType").DataSource, DataTable)
                                               ' A row is added straight to the sub-type grid's
                                               ' table, with values 0, the type's ID and the name,
                                               ' in that table's column order.
                                               subTypes.Rows.Add(0, typeId, "Hydraulics")
                                               Press(f, "cmdSave")
                                           End Sub)
            Press(list, "bbiEdit")
        End Using
        ' The type must end up with exactly one sub-type, named Hydraulics.
        Assert.Equal({"Hydraulics"}, JobType.getJobTypeDetails(typeId).AsEnumerable().Select(Function(r) CStr(r("Name"))).ToArray())
    End Sub

    <Fact>
    Public Sub TemplateIsAddedWithItsInstructionsAndDeletedWithThem()
        Dim name = Unique("Monthly")
        ' A machine and a job type are stored to be picked as the template's asset type and job
        ' type.
        Dim machineId = NewID("insert into Machine (MachineName, DisplayOrder) values (@p0, 1)", Unique("Grader"))
        Dim typeId = NewID("insert into JobType (TypeCode, TypeDescription) values ('PM', @p0)", Unique("Service"))
        Using manage As New ManageInstructionTemplatesForm()
            manage.Show()
            OnDialog(Of AddEditJobInstructionTemplateForm)(Sub(f)
                                                               Ctl(Of Control)(f, "txtTemplateName").Text = name
                                                               Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "lueAssetType").EditValue = machineId
                                                               Ctl(Of DevExpress.XtraEditors.LookUpEdit)(f, "lueJobType").EditValue = typeId
                                                               ' Update is pressed once before the instruction is
                                                               ' added and again after it.
                                                               Press(f, "btnUpdate")
                                                               OnDialog(Of AddEditInstruction)(Sub(i)
                                                                                                   Ctl(Of Control)(i, "txtSeqNo").Text = "1"
                                                                                                   Ctl(Of Control)(i, "memoDescription").Text = "Check belts"
                                                                                                   Press(i, "btnAdd")
                                                                                               End Sub)
                                                               ' The instruction dialog's steps are registered
                                                               ' first; they set sequence 1 and the text before its
                                                               ' add button is pressed.
                                                               Press(f, "bbiAddInstruction")
                                                               Press(f, "btnUpdate")
                                                           End Sub)
            Press(manage, "bbiAdd")
            Dim rows = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(manage, "gcTemplates").DataSource, DataTable)
            ' The template's row is found in the manage window's table by a filter on its name,
            ' and its JitID read.
            Dim jitId = CInt(rows.Select("TemplateName='" & name & "'").Single()("JitID"))
            ' The links tie the template to its instructions; one is expected, pointing at the
            ' instruction just added.
            Dim links = JobInstructionTemplateLink.getAllByJitID(jitId)
            Assert.Equal("Check belts", Instruction.GetObject(links.Single().InstructionID).Description)

            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(manage, "gvTemplates")
            view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).First(Function(h) CInt(view.GetRowCellValue(h, "JitID")) = jitId)
            ' The box titled "Delete job instruction template" is answered Yes.
            OnDialog(Of Form)(Sub(d) d.DialogResult = DialogResult.Yes, "Delete job instruction template")
            Press(manage, "bbiDelete")
            ' The template, its linked instruction and its links must all be gone.
            Assert.Null(JobInstructionTemplate.GetObject(jitId))
            Assert.Null(Instruction.GetObject(links.Single().InstructionID))
            Assert.Empty(JobInstructionTemplateLink.getAllByJitID(jitId))
        End Using
    End Sub

End Class

' The main window as it is shown: the job area uncovered, the detail panel
' at its designed height with its editors, a right-click that keeps the selected jobs, the record
' counter, deleting selected jobs, a bulk change confirmed in its dialog, a job grid whose rows just fill it and the quick filter menus. The window is shown behind the licence check: its load handler is taken off and
' the steps of its load run here, as in MainWindowTests.
Public Class MainWindowJobAreaTests
    Inherits FormAccess
    Implements IDisposable

    ''' <summary>
    ''' The main window and its current job grid view are built by the constructor and shared within
    ''' one test.
    ''' </summary>
    Private ReadOnly main As AldatecMain
    Private ReadOnly view As DevExpress.XtraGrid.Views.Grid.GridView

    Public Sub New()
        LoginAsAdministrator()
        ' User settings rows are ensured before the window reads its settings.
        TestDatabase.EnsureUserSettings()
        ' At least two jobs exist, so rows 0 and 1 are there for the right-click test.
        NewJob(2, Today)
        NewJob(3, Today)
        ' A normal window state and a size of 1280 × 960 are set before the window is constructed.
        GlobalApp.UsWindowState = "Normal"
        GlobalApp.UsWidth = 1280
        GlobalApp.UsHeight = 960
        main = New AldatecMain()
        ' CreateDelegate binds Main_Load on this instance, giving a delegate equal to the one
        ' wired to Load, so RemoveEventHandler detaches it before Show can raise it.
        main.GetType().GetEvent("Load").RemoveEventHandler(main, [Delegate].CreateDelegate(GetType(EventHandler), main, "Main_Load"))
        ' Settings are loaded before the window is shown, then the CurrentJobs layout is loaded.
        Run(main, "LoadSettings")
        main.Show()
        Run(main, "LoadBookingsByBookingTabPageLayout", AldatecMain.JobLayout.CurrentJobs)
        ' The background loaders must finish before the current grid's view is read.
        WaitForLoaders(main)
        view = CType(main.CurrentGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Loaders are allowed to finish before anything is disposed. The open-form list is copied
        ' with ToList first, since disposing forms changes Application.OpenForms while it is
        ' walked.
        WaitForLoaders(main)
        For Each f In Application.OpenForms.OfType(Of frmDashboard)().ToList()
            f.Dispose()
        Next
        main.Dispose()
    End Sub

    <Fact>
    Public Sub MdiClientDoesNotCoverTheJobArea()
        Dim jobArea = Ctl(Of Control)(main, "SplitContainerControl1")
        Assert.True(jobArea.Visible)
        ' This passes when no visible MDI client's bounds overlap the job area's bounds.
        Assert.DoesNotContain(main.Controls.OfType(Of MdiClient)(), Function(c) c.Visible AndAlso c.Bounds.IntersectsWith(jobArea.Bounds))
    End Sub

    <Fact>
    Public Sub DetailPanelKeepsItsDesignedHeight()
        ' The splitter position and the detail panel's height are both expected at 300.
        Assert.Equal(300, Ctl(Of DevExpress.XtraEditors.SplitContainerControl)(main, "SplitContainerControl2").SplitterPosition)
        Assert.Equal(300, Ctl(Of Control)(main, "UicJobDetails1").Height)
    End Sub

    <Fact>
    Public Sub DetailsTabEditorsKeepTheirDesignedWidth()
        Dim detail = Ctl(Of Control)(main, "UicJobDetails1")
        For Each name In {"txtlEstimatedDuration", "txtActualDuration", "txtEstimatedDowntime", "txtActualDowntime", "txtCurrentReading", "spJobReading"}
            ' Each editor must be at least 50 wide; its name is given as the failure message.
            Assert.True(Ctl(Of Control)(detail, name).Width >= 50, name)
        Next
    End Sub

    <Fact>
    Public Sub RightClickOnASelectedJobKeepsTheSelectedJobs()
        Dim table = Ctl(Of DataGridView)(main.CurrentGrid, "Table")
        ' Rows 0 and 1 are selected, then the right-click lands on row 1, one of the selected
        ' rows.
        view.ClearSelection()
        view.SelectRow(0)
        view.SelectRow(1)
        Dim row = table.GetRowDisplayRectangle(1, False)
        ' A right mouse-down is raised at the centre of row 1's display rectangle.
        Run(table, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, row.X + row.Width \ 2, row.Y + row.Height \ 2, 0))
        ' The grid's context menu is closed again so it does not stay open for later tests.
        Ctl(Of DevExpress.XtraBars.PopupMenu)(main, "BookingGridPopupMenu").ClosePopup()
        ' The selection must still be exactly rows 0 and 1.
        Assert.Equal({0, 1}, view.GetSelectedRows().OrderBy(Function(h) h).ToArray())
    End Sub

    <Fact>
    Public Sub RecordCounterCountsTheJobsNotTheirStatusGroups()
        ' The counter's job total comes from GridRows, so status group rows must not be counted:
        ' the label reads "1 of N jobs in list", with N data rows.
        Assert.Equal("1 of " & GridRows(main.CurrentGrid).Count & " jobs in list", main.CurrentGrid.Controls.OfType(Of Label)().Single().Text)
    End Sub

    <Fact>
    Public Sub DeletedJobsLeaveTheSelectionAndNoOtherJobIsSelected()
        ' Four fresh jobs are created; the refresh reloads the grid so they appear in it.
        Dim ids = {NewJob(2, Today), NewJob(2, Today), NewJob(2, Today), NewJob(2, Today)}
        Run(main, "bbiRefresh_ItemClick", Nothing, Nothing)
        WaitForLoaders(main)
        ' The third new job is focused and the first is added to the selection; LocateByValue
        ' turns each JobID into a row handle.
        view.FocusedRowHandle = view.LocateByValue("JobID", CInt(ids(2)))
        view.SelectRow(view.LocateByValue("JobID", CInt(ids(0))))
        ' The delete confirmation is answered Yes in advance.
        Answer(DialogResult.Yes)
        Run(main, "DeleteJob", main.CurrentGrid)
        ' Neither deleted job may still be in the grid.
        Assert.Empty(GridRows(main.CurrentGrid).Where(Function(r) {ids(0), ids(2)}.Contains(CLng(r("JobID")))))
        ' Afterwards only the focused row is selected; no other job is selected with it.
        Assert.Equal({view.FocusedRowHandle}, view.GetSelectedRows())
    End Sub

    <Fact>
    Public Sub BulkChangeIsConfirmedByAClickOnOKAfterItsListWasUsed()
        ' Two fresh jobs are selected by their row handles after a refresh.
        Dim ids = {CInt(NewJob(2, Today)), CInt(NewJob(2, Today))}
        Run(main, "bbiRefresh_ItemClick", Nothing, Nothing)
        WaitForLoaders(main)
        view.ClearSelection()
        For Each id In ids
            view.SelectRow(view.LocateByValue("JobID", id))
        Next
        Dim chosen = 0
        OnDialog(Of DevExpress.XtraEditors.XtraMessageBoxForm)(
            Sub(box)
                ' The last priority is picked by a click on its row in the open list.
                Dim edit = box.Content.Controls.OfType(Of DevExpress.XtraEditors.LookUpEdit)().Single()
                edit.ShowPopup()
                ' The popup's drop-down is held in PopupBaseEdit's private _dropDown field, read
                ' by reflection. Its first item hosts the ListView that lists the choices.
                Dim dropDown = CType(GetType(DevExpress.XtraEditors.PopupBaseEdit).GetField("_dropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(edit), ToolStripDropDown)
                Dim list = CType(CType(dropDown.Items(0), ToolStripControlHost).Control, ListView)
                ' The list's last item is taken and clicked 5 px in from its left edge, halfway
                ' down.
                Dim row = list.GetItemRect(list.Items.Count - 1)
                Run(list, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, row.X + 5, row.Y + row.Height \ 2, 0))
                ' The value the click set is kept, to compare with each job's priority afterwards.
                chosen = CInt(edit.EditValue)
                ' OK is pressed and released as the mouse does, through the dialog's message loop; a dialog still open after 5 s is closed.
                Dim ok = CType(box.AcceptButton, Control)
                ' PostMessage is found among the non-public static methods of the XplatUI type in
                ' the forms assembly, as the overload with four parameters.
                Dim post = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethods(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).First(Function(m) m.Name = "PostMessage" AndAlso m.GetParameters().Length = 4)
                ' The message parameter is an enum, so the message numbers are converted to it
                ' with Enum.ToObject.
                Dim msg = post.GetParameters()(1).ParameterType
                ' The click point is packed with y in the high 16 bits and x in the low 16 bits. A
                ' 75 × 23 button gives (11 << 16) Or 37.
                Dim at As New IntPtr((ok.Height \ 2) << 16 Or ok.Width \ 2)
                ' The messages are posted, not sent, so the button handles them in the dialog's
                ' own message loop after this handler returns.
                post.Invoke(Nothing, {ok.Handle, [Enum].ToObject(msg, &H201), New IntPtr(1), at})
                post.Invoke(Nothing, {ok.Handle, [Enum].ToObject(msg, &H202), IntPtr.Zero, at})
                ' The timer closes the box after 5000 ms if it is still open, and is disposed when
                ' the box closes so it cannot fire later.
                Dim giveUp As New Timer With {.Interval = 5000, .Enabled = True}
                AddHandler giveUp.Tick, Sub() box.Close()
                AddHandler box.FormClosed, Sub() giveUp.Dispose()
            End Sub)
        ' The bulk change is run on the current grid's selection with the bulk_priority kind.
        Run(main, "bulkChange", main.CurrentGrid, "bulk_priority")
        For Each id In ids
            Assert.Equal(chosen, Job.GetObject(id).JobPriorityID)
        Next
    End Sub

    <Fact>
    Public Sub BulkStatusChangeOffersAStatusNotTheJobsPriority()
        Dim ids = {CInt(NewJob(2, Today)), CInt(NewJob(2, Today))}
        ' Both jobs are given priority 3 directly, so a dialog that offered the priority would
        ' show 3.
        Scalar("update Job set JobPriorityID=3 where JobID in (@p0, @p1)", ids(0), ids(1))
        Run(main, "bbiRefresh_ItemClick", Nothing, Nothing)
        WaitForLoaders(main)
        view.ClearSelection()
        For Each id In ids
            view.SelectRow(view.LocateByValue("JobID", id))
        Next
        ' OK is answered in advance, accepting the dialog as offered.
        Answer(DialogResult.OK)
        Run(main, "bulkChange", main.CurrentGrid, "bulk_status")
        For Each id In ids
            ' The expected status is the first row of JobStatus.getAll, the value taken when the
            ' dialog is accepted untouched.
            Assert.Equal(CInt(JobStatus.getAll().Rows(0)("JobStatusID")), Job.GetObject(id).JobStatusID)
        Next
    End Sub

    <Fact>
    Public Sub JobGridWhoseRowsJustFillItSettlesAndShowsThem()
        ' The window is given a fixed size of 1296 × 744, which sets the grid's height.
        main.Size = New Size(1296, 744)
        Dim code = Unique("Fill")
        ' Six jobs are made for one new asset and found by its code with Equal, over a range from
        ' yesterday to tomorrow.
        Dim idAsset = CInt(Asset.save(New Asset With {.AssetID = code}, GlobalApp.UsUserID))
        For i = 1 To 6
            NewJob(2, Today, idAsset)
        Next
        Run(main, "SetSelectedLayoutToJobsGrid", "", 0)
        Run(main, "GetBookingByAssetID", Today.AddDays(-1), Today.AddDays(1), code, SearchTextOptions.Equal)
        ' With the designed columns, one status group row and six jobs just fill the grid; a grid that keeps redrawing is hidden after 10 s.
        Dim table = Ctl(Of DataGridView)(main.CurrentGrid, "Table")
        ' The Paint handler hides the table once the 10 s deadline has passed, so a table that
        ' stops redrawing stays visible.
        Dim until = Now.AddSeconds(10)
        AddHandler table.Paint, Sub() If Now > until Then table.Hide()
        WaitForLoaders(main)
        ' DoEvents handles any paint still pending before the table is checked.
        Application.DoEvents()
        Assert.True(table.Visible, "The job grid kept redrawing")
        ' 1 status group row + 6 jobs = 7 displayed rows.
        Assert.Equal(7, table.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Displayed))
    End Sub

    <Fact>
    Public Sub QuickFilterOffersTheJobsByPriorityAndByJobType()
        ' Only the sub-menus under the quick filter item are collected, by their link items.
        Dim menus = Ctl(Of DevExpress.XtraBars.BarSubItem)(main, "QuickFilterBarSubItem").ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink)().Select(Function(l) l.Item).OfType(Of DevExpress.XtraBars.BarSubItem)().ToList()
        Dim byPriority = menus.Single(Function(m) m.Caption = "All Jobs By Priority")
        Dim byType = menus.Single(Function(m) m.Caption = "All Jobs By Job Type")
        ' There must be one entry per priority row and one per job type row.
        Assert.Equal(JobPriority.getAll().Rows.Count, byPriority.ItemLinks.Count)
        Assert.Equal(JobType.getAll().Rows.Count, byType.ItemLinks.Count)
    End Sub

    <Fact>
    Public Sub MyViewsListsTheSavedViewsOnceTheGridIsLoaded()
        Dim name = Unique("Start")
        ' A view is saved from the current grid's layout under a fresh name.
        Using dialog As New SaveUserViewDialog(MainShared.GetGridLayout(view), -1, FormIDs.Main)
            dialog.Show()
            Ctl(Of Control)(dialog, "txtViewName").Text = name
            Press(dialog, "btnSave")
        End Using
        ' The layout is loaded again after the save, so the My Views menu is rebuilt and must list
        ' the saved name.
        Run(main, "LoadBookingsByBookingTabPageLayout", AldatecMain.JobLayout.CurrentJobs)
        WaitForLoaders(main)
        Assert.Contains(name, Ctl(Of DevExpress.XtraBars.BarSubItem)(main, "MyViewsBarSubItem").ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink)().Select(Function(l) l.Item.Caption))
    End Sub

End Class
