Imports DevExpress.XtraEditors

' The system settings dialog and its pages (the GPS page goes with the GPS jobs). Apart
' from SecurityTests.vb, as the dialog builds only when all its pages do.
Partial Public Class SecurityTests

    <Fact>
    Public Sub SettingsPagesSaveOnOKAndShowTheSavedValuesAgain()
        ' Unique values, so the asserts cannot be met by values left from earlier runs.
        Dim company = Unique("Company"), subject = Unique("Subject")
        Using dlg As New Aldatec.ViewSystemSettings()
            dlg.Show()
            Dim tabs = Ctl(Of DevExpress.XtraTab.XtraTabControl)(dlg, "Tabs")
            ' Selects the tab named "page" plus the name, then returns its first control as the
            ' settings page, so each page is the visible one while it is edited.
            Dim page = Function(name As String) As Object
                           tabs.SelectedTabPage = Ctl(Of DevExpress.XtraTab.XtraTabPage)(dlg, "page" & name)
                           Return tabs.SelectedTabPage.Controls(0)
                       End Function
            Dim general = page("General")
            Ctl(Of TextEdit)(general, "txtCompanyName").Text = company
            Ctl(Of TextEdit)(general, "txtPhone").Text = "02 1234"
            Ctl(Of TextEdit)(general, "txtFax").Text = "02 5678"
            ' Index 1 is later read back as SearchFindMethod 1.
            Ctl(Of ComboBoxEdit)(page("Job"), "cboSearchFindMethod").SelectedIndex = 1
            Dim states = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(page("Location"), "vwState")
            ' Ticks DefaultSelect on the Victoria row; the State table is checked for it after the
            ' save.
            states.SetRowCellValue(states.LocateByValue("StateName", "Victoria"), "DefaultSelect", True)
            ' The supplier worksheet template sits on its own tab inside the email templates page.
            Dim worksheet = Ctl(Of DevExpress.XtraTab.XtraTabPage)(page("EmailTemplates"), "tabSupplierWorksheet").Controls(0)
            Ctl(Of TextEdit)(worksheet, "txtSubject").Text = subject
            Ctl(Of MemoEdit)(worksheet, "txtContent").Text = "Dear supplier, " & subject
            Dim integration = page("Integration")
            Ctl(Of CheckEdit)(integration, "chkConnect365").Checked = True
            Ctl(Of TextEdit)(integration, "txtAllocate365DBName").Text = "aldatec"
            ' OK saves every page, and a DialogResult of OK shows the save went through.
            Press(dlg, "cmdOK")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Dim saved = SystemSetting.getFirstSetting()
        ' Turns the integration off again straight after reading, before any assert can fail and
        ' leave it on.
        SystemSetting.saveAllocateIntegration(False, "")
        Assert.Equal(company, saved.CompanyName)
        Assert.Equal(1, saved.SearchFindMethod)
        Assert.Equal("aldatec", saved.Allocate365DBName)
        Assert.Equal("Victoria", Scalar("select StateName from State where DefaultSelect=1"))
        Assert.Equal(subject, ProcessTemplateUtils.getWorksheetTemplateContent().Rows(0)("SupplierWorksheetEmailSubject"))

        ' A fresh dialog must load the saved company name into the General page.
        Using dlg As New Aldatec.ViewSystemSettings()
            dlg.Show()
            Assert.Equal(company, Ctl(Of TextEdit)(Ctl(Of Object)(dlg, "ctrSettingGeneral1"), "txtCompanyName").Text)
        End Using
    End Sub

    <Fact>
    Public Sub GeneralSettingsNotSavedForAMissingPhoneStayEdited()
        Dim company = Unique("Company")
        Using dlg As New Aldatec.ViewSystemSettings()
            dlg.Show()
            ' Through ISetting, the page can be saved on its own and its isDirty flag read.
            Dim general = Ctl(Of Aldatec.ISetting)(dlg, "ctrSettingGeneral1")
            Ctl(Of TextEdit)(general, "txtCompanyName").Text = company
            ' With the phone empty, the save is refused: the page stays dirty and the company name
            ' is not stored.
            Ctl(Of TextEdit)(general, "txtPhone").Text = ""
            general.save()
            Assert.True(general.isDirty)
            Assert.NotEqual(company, SystemSetting.getFirstSetting().CompanyName)
            ' Once phone and fax are filled, the same page saves and is no longer dirty.
            Ctl(Of TextEdit)(general, "txtPhone").Text = "02 1234"
            Ctl(Of TextEdit)(general, "txtFax").Text = "02 5678"
            general.save()
            Assert.False(general.isDirty)
            Assert.Equal(company, SystemSetting.getFirstSetting().CompanyName)
        End Using
    End Sub

    ''' <summary>Picks a file as the logo on the General page, through Mono's own open dialog; answers the message boxes that follow.</summary>
    Private Shared Function PickLogo(general As Object, file As String, ParamArray answers() As DialogResult) As List(Of String)
        ' Collects the texts of the message boxes answered, as returned by Answer.
        Dim shown As New List(Of String)
        OnDialog(Of Form)(Sub(d)
                              Dim part = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Ctl(Of Object)(d, "owner"))
                              part("fileNameComboBox").Text = file
                              ' Boxes are answered only when answers are given, and queued before
                              ' the click that may raise them.
                              If answers.Length > 0 Then shown = Answer(answers)
                              part("openSaveButton").PerformClick()
                          End Sub)
        ' The browse click opens the file dialog, which the handler above fills in and confirms.
        Run(general, "btnBrowseLogo_Click", general, EventArgs.Empty)
        Return shown
    End Function

    <Fact>
    Public Sub LogoThatIsNoImageIsReportedAndNotTaken()
        Dim notImage = IO.Path.GetTempFileName()
        ' A file with plain text content, so it cannot be read as an image.
        IO.File.WriteAllText(notImage, "not an image")
        Using dlg As New Aldatec.ViewSystemSettings()
            dlg.Show()
            Dim general = Ctl(Of Object)(dlg, "ctrSettingGeneral1")
            ' A single OK closes the error box. The asserts then need its text to mention reading
            ' the logo and the file name box to stay empty.
            Dim shown = PickLogo(general, notImage, DialogResult.OK)
            Assert.Contains("reading the logo", String.Join(" ", shown))
            Assert.Equal("", Ctl(Of TextEdit)(general, "txtFilename").Text)
        End Using
    End Sub

    <Fact>
    Public Sub LogoOpenElsewhereForReadingIsSaved()
        Dim logo = IO.Path.GetTempFileName()
        ' A 4 by 4 PNG, so the file is a valid image.
        Using bmp As New Bitmap(4, 4)
            bmp.Save(logo, Imaging.ImageFormat.Png)
        End Using
        ' Kept so the logo can be put back in the Finally block.
        Dim before = SystemSetting.getFirstSetting()
        Try
            Using dlg As New Aldatec.ViewSystemSettings()
                dlg.Show()
                Dim general = Ctl(Of Aldatec.ISetting)(dlg, "ctrSettingGeneral1")
                ' Phone and fax are filled because the General page refuses to save without a
                ' phone.
                Ctl(Of TextEdit)(general, "txtPhone").Text = "02 1234"
                Ctl(Of TextEdit)(general, "txtFax").Text = "02 5678"
                PickLogo(general, logo)
                Dim shown As New List(Of String)
                ' The file is held open for reading, as by a viewer.
                Using viewer As New IO.FileStream(logo, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read),
                      watch = OnDialog(Of Form)(Sub(box)
                                                    shown.Add(BoxText(box))
                                                    box.DialogResult = DialogResult.OK
                                                End Sub)
                    ' The save must read the logo while another stream holds it with
                    ' FileShare.Read, without raising any box.
                    general.save()
                End Using
                Assert.Empty(shown)
                Assert.False(general.isDirty)
            End Using
            ' The stored logo must equal the file's bytes.
            Assert.Equal(IO.File.ReadAllBytes(logo), SystemSetting.getFirstSetting().Logo)
        Finally
            ' Puts back the old logo, or NULL when there was none. CObj makes If yield an Object,
            ' so DBNull can stand in its place.
            Scalar("update SystemSetting set Logo = @p0", If(CObj(before.Logo), DBNull.Value))
        End Try
    End Sub

End Class
