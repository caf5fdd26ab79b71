Imports System.Reflection

' Reaches the forms' Friend controls and Private handlers, as the forms' own events would, and
' answers the dialogs they show.
Public Class FormAccess

    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A designer control (or any other property or field) of a form or control, by name.</summary>
    Public Shared Function Ctl(Of T)(obj As Object, name As String) As T
        Dim p = obj.GetType().GetProperty(name, Any)
        Return CType(If(p IsNot Nothing, p.GetValue(obj), obj.GetType().GetField(name, Any).GetValue(obj)), T)
    End Function

    Public Shared Function Run(obj As Object, name As String, ParamArray args As Object()) As Object
        Try
            Return obj.GetType().GetMethods(Any).First(Function(m) m.Name = name AndAlso m.GetParameters().Length = args.Length).Invoke(obj, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Clicks an enabled button (also on a form not shown) or a bar item.</summary>
    Public Shared Sub Press(obj As Object, name As String)
        Dim b As Object = Ctl(Of Object)(obj, name)
        Assert.True(CBool(b.Enabled), name & " is disabled")
        If TypeOf b Is Control Then Run(b, "OnClick", EventArgs.Empty) Else b.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs act on the next modal dialog of type T (titled caption, when given) that opens on this
    ''' thread. Any other new modal dialog (an error box) is closed, so that the test fails instead of waiting.
    ''' Disposing the returned timer stops the watch when no dialog came.
    ''' </summary>
    Public Shared Function OnDialog(Of T As Form)(act As Action(Of T), Optional caption As String = Nothing) As Timer
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not known.Contains(x))
                                   If f Is Nothing Then Return
                                   known.Add(f)
                                   If Not TypeOf f Is T OrElse caption IsNot Nothing AndAlso f.Text <> caption Then
                                       f.Close()
                                   Else
                                       timer.Dispose()
                                       act(CType(f, T))
                                   End If
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>Answers the next message boxes with the results given, in turn; returns their texts as they come.</summary>
    Public Shared Function Answer(ParamArray results() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim act As Action(Of Form) = Nothing
        act = Sub(f)
                  texts.Add(BoxText(f))
                  f.DialogResult = results(texts.Count - 1)
                  If texts.Count < results.Length Then OnDialog(act)
              End Sub
        OnDialog(act)
        Return texts
    End Function

    ''' <summary>The texts a message box holds.</summary>
    Public Shared Function BoxText(box As Form) As String
        Return String.Join(" ", box.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) x.GetValue(box)))
    End Function

    ''' <summary>Waits for a loader thread to fill a grid.</summary>
    Public Shared Function WaitForRows(grid As DevExpress.XtraGrid.GridControl, condition As Func(Of DataTable, Boolean)) As DataTable
        For i = 1 To 100
            Dim dt = TryCast(grid.DataSource, DataTable)
            If dt IsNot Nothing AndAlso condition(dt) Then Return dt
            Threading.Thread.Sleep(100)
        Next
        Return TryCast(grid.DataSource, DataTable)
    End Function

    ''' <summary>
    ''' Waits, pumping the form's messages, for its loader threads (its Thread fields) to finish: a
    ''' loader stopped mid-load, by the form's next load or by disposing the form, shows an error box
    ''' on its own thread.
    ''' </summary>
    Public Shared Sub WaitForLoaders(form As Form)
        Dim until = Now.AddSeconds(30)
        For Each f In form.GetType().GetFields(Any).Where(Function(x) x.FieldType Is GetType(Threading.Thread))
            Dim t = CType(f.GetValue(form), Threading.Thread)
            While t IsNot Nothing AndAlso t.IsAlive AndAlso Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        Next
    End Sub

    Public Shared Function LoginAsAdministrator() As Integer
        TestDatabase.UseTestDatabase()
        Dim login As New UserExtended()
        login.UserLogin("admin", "!=!enc!=!" & Utils.EncryptString128Bit("admin"))
        GlobalApp.UsUserID = login.m_UserInfo.UserID
        GlobalApp.isAdministrator = True
        GlobalApp.Settings = DAL.SystemSetting.getFirstSetting()
        Return GlobalApp.UsUserID
    End Function

    Public Shared Function NewJob(statusId As Integer, day As Date, Optional idAsset As Integer = 0) As Long
        Return Job.Save(New Job With {.JobStatusID = statusId, .JobPriorityID = 1, .DTSDate = day, .IDAsset = idAsset, .Description = "start test"}, GlobalApp.UsUserID)
    End Function

    ''' <summary>Runs SQL on the test database with the values as @p0, @p1, ... (a SqlParameter goes as it is); returns the first value.</summary>
    Public Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim params = values.Select(Function(v, i) If(TryCast(v, SqlClient.SqlParameter), New SqlClient.SqlParameter("@p" & i, v))).ToArray()
        Dim result = Microsoft.ApplicationBlocks.Data.SqlHelper.ExecuteScalar(TestDatabase.ConnectionString, CommandType.Text, sql, params)
        Return If(TypeOf result Is ULong, CLng(result), result)
    End Function

    ''' <summary>Inserts a row and returns its new id.</summary>
    Public Shared Function NewID(sql As String, ParamArray values() As Object) As Integer
        Return CInt(Scalar(sql & "; select last_insert_id()", values))
    End Function

    Public Shared Function Unique(prefix As String) As String
        Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    ''' <summary>An asset type, make, model and supplier; returns (MachineID, MakeID, ModelID, SupplierID).</summary>
    Public Shared Function NewAssetParts() As Integer()
        Dim machineID = NewID("insert into Machine (MachineName, DisplayOrder) values (@p0, 1)", Unique("Loader"))
        Dim makeID = NewID("insert into Make (MakeName) values (@p0)", Unique("Cat"))
        Dim modelID = NewID("insert into Model (MakeID, ModelName) values (@p0, '950')", makeID)
        Dim supplierID = NewID("insert into Supplier (Name, Active) values (@p0, 1)", Unique("Hire"))
        Return {machineID, makeID, modelID, supplierID}
    End Function

    Public Shared Function NewAsset(Optional reading As Decimal = 0) As Integer
        Dim p = NewAssetParts()
        Return NewID("insert into Asset (MachineID, AssetID, MakeID, ModelID, `Year`, SupplierID, Reading, Archived, HealthStatus) values (@p0, @p1, @p2, @p3, 2019, @p4, @p5, 0, 0)",
                     p(0), Unique("EX"), p(1), p(2), p(3), reading)
    End Function

    ''' <summary>The data rows a grid shows, in its order (group rows left out).</summary>
    Public Shared Function GridRows(grid As DevExpress.XtraGrid.GridControl) As List(Of DataRow)
        Dim view = DirectCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        Return Enumerable.Range(0, view.RowCount).Select(Function(i) view.GetDataRow(view.GetVisibleRowHandle(i))).Where(Function(r) r IsNot Nothing).ToList()
    End Function

    ''' <summary>
    ''' Sets an appSettings key (a value "" removes it) in the loaded configuration: Mono's
    ''' ConfigurationManager hands out copies and may reload. Returns the value it had.
    ''' </summary>
    Public Shared Function SetAppSetting(key As String, value As String) As String
        Dim system = Type.GetType("System.Configuration.ConfigurationManager, System.Configuration, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a").GetProperty("ConfigurationSystem", Any).GetValue(Nothing)
        Dim settings As Object = Ctl(Of Object)(system, "Configuration").AppSettings.Settings
        SetAppSetting = Utils.ReadConfig(key)
        settings.Remove(key)
        If value <> "" Then settings.Add(key, value)
    End Function

End Class
