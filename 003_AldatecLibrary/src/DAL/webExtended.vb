Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.Models
Imports System.ComponentModel.DataAnnotations
Imports System.Runtime.CompilerServices
Imports Newtonsoft.Json

Namespace DAL
    ''' <summary>
    ''' Service-side data access for field work: it reads schedules and instructions, marks a job
    ''' started, stores a completed service docket with its instruction rows, logs users in, and
    ''' turns a maintenance request with photos into a job. All of this goes through stored
    ''' procedures via SqlHelper.
    ''' </summary>
    Public Class webExtended
        ' The web service's own database; the appSettings key "webExtended.ConnectionString" points it elsewhere.
        Private Shared m_conn As String = If(Utils.ReadConfig("webExtended.ConnectionString") <> "", Utils.ReadConfig("webExtended.ConnectionString"), "Data Source=203.0.113.10\SQL20017DEV;Initial Catalog=Aldatec-LatestDevelopment;User ID=sa;Password=<password>;")


#Region "PARSE"
        ''' <summary>
        ''' Deserializes the JSON into ParseServiceJSONData, saves the docket header and then its
        ''' instructions. Returns the new docket id, -1 when the JSON gives a null object (such as
        ''' the literal null), or -2 on any exception. A missing jobID or startTime ends up as -2.
        ''' The Long docket id is narrowed to the Integer return type. Unlike CompleteService, it
        ''' does not change Utils.ConnectionString, so the save goes to whatever database that
        ''' property already names.
        ''' </summary>
        Public Shared Function ParseServiceJSON(JSONString As String) As Integer
            Try
                Dim jsonObject As ParseServiceJSONData = JsonConvert.DeserializeObject(Of ParseServiceJSONData)(JSONString)
                If jsonObject IsNot Nothing Then
                    Dim webDocketID As Long = saveWebDocket(jsonObject)
                    If webDocketID > 0 Then
                        ' Instructions are written only after the header exists, because every
                        ' instruction row is keyed by the docket id returned from saveWebDocket.
                        saveWebDocket_Instructions(jsonObject, webDocketID)
                    End If
                    Return webDocketID
                Else
                    Return -1
                End If
            Catch ex As Exception
                Errors.LogError.Write("ParseServiceJSON ERROR :: " & ex.Message & vbCrLf & ex.StackTrace, ex)
                Return -2
            End Try
        End Function

        ''' <summary>
        ''' Cuts the text at the first "." so fractional seconds are dropped; for example
        ''' "14:30:00.123" becomes "14:30:00" before parsing. Text that cannot be parsed yields
        ''' Nothing instead of an exception.
        ''' </summary>
        Private Shared Function convertDate(v As String) As Date?
            Try
                If (v.Contains(".")) Then
                    v = v.Substring(0, v.IndexOf("."))
                End If
                Return Convert.ToDateTime(v).ToString("yyyy-MM-dd HH:mm:ss")
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Builds the docket header from the parsed JSON and returns the id read back from
        ''' save_webDocket. JobID must be non-zero or it throws. SupplierContactID is left at 0 when
        ''' absent.
        ''' </summary>
        Private Shared Function saveWebDocket(data As ParseServiceJSONData) As Long
            Dim JobID As Long = 0
            ' jobID is already a Long. With implicit conversion it is turned into text and parsed
            ' back, so the value does not change.
            Long.TryParse(data.jobID, JobID)
            If JobID = 0 Then
                Throw New Exception("bookingId is required")
            End If
            Dim SupplierContactID As Long = 0
            Long.TryParse(data.supplierContactID, SupplierContactID)
            Dim webDocketID As Integer = 0
            ' A webDocketID of 0 is passed as the existing id. The Long ids are narrowed to save's
            ' Integer parameters, so values beyond Integer range raise an OverflowException.
            ' Double readings are rounded to Long with banker's rounding, for example 12.5 gives
            ' 12 and 13.5 gives 14. Trim on a missing startTime or finishTime throws a
            ' NullReferenceException, which the caller reports as -2.
            webDocketID = webDocket.save(webDocketID, JobID, SupplierContactID, data.reading1, data.reading2, If((data.name), ""), convertDate(data.serviceDate), data.startTime.Trim, data.finishTime.Trim, If((data.notes), ""), If((data.signature), ""))
            Return webDocketID
        End Function

        ''' <summary>
        ''' Replaces every instruction row of the docket. Existing rows are deleted first, so
        ''' resubmitting the same docket does not duplicate them. A null or empty list therefore
        ''' leaves the docket with no instructions.
        ''' </summary>
        Private Shared Sub saveWebDocket_Instructions(data As ParseServiceJSONData, WebDocketID As Long)
            Try
                ' The delete runs before the null and empty checks on purpose, so an empty
                ' submission still clears earlier rows.
                SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "DELETE FROM webDocket_Instructions where docketId=@docketId", New SqlParameter("@docketId", WebDocketID))

                If data.instructions Is Nothing Then Exit Sub
                If data.instructions.Count = 0 Then Exit Sub
                ' Each instruction is a separate stored procedure call with no surrounding
                ' transaction. An exception here stops the loop and keeps the rows already
                ' written.
                For Each item As ParseServiceInstruction In data.instructions
                    Dim Params(7) As SqlParameter
                    Params(0) = New SqlParameter("@DocketID", SqlDbType.BigInt)
                    Params(0).Direction = ParameterDirection.Input
                    Params(0).Value = WebDocketID

                    Params(1) = New SqlParameter("@workPerformed", SqlDbType.NVarChar, 255)
                    Params(1).Direction = ParameterDirection.Input
                    ' Null strings become empty strings so the procedure never gets a null for
                    ' these text columns. The same applies to the photos and the description
                    ' below.
                    Params(1).Value = If(item.workPerformed, "")

                    Params(2) = New SqlParameter("@completed", SqlDbType.Bit)
                    Params(2).Direction = ParameterDirection.Input
                    Params(2).Value = item.completed

                    Params(3) = New SqlParameter("@photo1", SqlDbType.NVarChar)
                    Params(3).Direction = ParameterDirection.Input
                    Params(3).Value = If(item.photo1, "")

                    Params(4) = New SqlParameter("@photo2", SqlDbType.NVarChar)
                    Params(4).Direction = ParameterDirection.Input
                    Params(4).Value = If(item.photo2, "")

                    Params(5) = New SqlParameter("@photo3", SqlDbType.NVarChar)
                    Params(5).Direction = ParameterDirection.Input
                    Params(5).Value = If(item.photo3, "")

                    Params(6) = New SqlParameter("@description", SqlDbType.NVarChar)
                    Params(6).Direction = ParameterDirection.Input
                    Params(6).Value = If(item.description, "")

                    Params(7) = New SqlParameter("@instructionID", SqlDbType.Int)
                    Params(7).Direction = ParameterDirection.Input
                    Params(7).Value = item.instructionID

                    SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "save_webDocketInstructions", Params)
                Next
            Catch ex As Exception
                Errors.LogError.Write("ParseCraneJSON ->save_webDocketInstructions ERROR :: " & ex.Message & vbCrLf & ex.StackTrace, ex)
            End Try
        End Sub
#End Region
        ''' <summary>
        ''' Returns the schedule DataSet for one supplier contact, read from the web service's own
        ''' database (m_conn). On any error it logs and returns Nothing.
        ''' </summary>
        Public Shared Function GetServiceSchedule(SupplierContactID As Integer) As DataSet
            Try
                Dim Params(0) As SqlParameter
                Params(0) = New SqlParameter("@SupplierContactID", SqlDbType.Int)
                Params(0).Direction = ParameterDirection.Input
                Params(0).Value = SupplierContactID

                Dim retDs As DataSet = SqlHelper.ExecuteDataset(m_conn, CommandType.StoredProcedure, "web_GetServiceSchedule", Params)
                Return retDs
            Catch ex As Exception
                Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' Same pattern as GetServiceSchedule, keyed by job. A Nothing result means the read
        ''' failed, not that the job has no instructions.
        ''' </summary>
        Public Shared Function GetServiceScheduleInstructions(JobID As Integer) As DataSet
            Try
                Dim Params(0) As SqlParameter
                Params(0) = New SqlParameter("@JobID", SqlDbType.Int)
                Params(0).Direction = ParameterDirection.Input
                Params(0).Value = JobID

                Dim retDs As DataSet = SqlHelper.ExecuteDataset(m_conn, CommandType.StoredProcedure, "web_GetServiceScheduleInstructions", Params)
                Return retDs
            Catch ex As Exception
                Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' True only when web_StartService ran without an exception. Nothing the procedure returns
        ''' is inspected.
        ''' </summary>
        Public Shared Function StartService(JobID As Integer) As Boolean
            Try
                Dim Params(0) As SqlParameter
                Params(0) = New SqlParameter("@JobID", SqlDbType.Int)
                Params(0).Direction = ParameterDirection.Input
                Params(0).Value = JobID

                SqlHelper.ExecuteNonQuery(m_conn, CommandType.StoredProcedure, "web_StartService", Params)
                Return True
            Catch ex As Exception
                Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            End Try
            Return False
        End Function
        ''' <summary>
        ''' Same flow and return codes as ParseServiceJSON. It first points the shared
        ''' Utils.ConnectionString at m_conn, so webDocket.save and the instruction writes go to the
        ''' web database.
        ''' </summary>
        Public Shared Function CompleteService(ServiceJSON As String) As Integer
            Try
                ' The assignment is shared state and persists after this call. Later users of
                ' Utils.ConnectionString, such as UserLoginWeb and ParseServiceJSON, will also use
                ' m_conn.
                Utils.ConnectionString = m_conn

                Dim jsonObject As ParseServiceJSONData = JsonConvert.DeserializeObject(Of ParseServiceJSONData)(ServiceJSON)
                If jsonObject IsNot Nothing Then
                    Dim webDocketID As Long = saveWebDocket(jsonObject)
                    If webDocketID > 0 Then
                        saveWebDocket_Instructions(jsonObject, webDocketID)
                    End If
                    Return webDocketID
                Else
                    Return -1
                End If
            Catch ex As Exception
                Errors.LogError.Write("ParseServiceJSON ERROR :: " & ex.Message & vbCrLf & ex.StackTrace, ex)
                Return -2
            End Try
        End Function

        ''' <summary>
        ''' An instance method, unlike the rest of the class, so it needs a webExtended object.
        ''' Nothing stands for both "no matching user" and "query failed". A non-Nothing result
        ''' always has at least one row in its first table.
        ''' </summary>
        Public Function UserLoginWeb(UserName As String, Password As String) As DataSet
            ' The parameters are built outside the Try, so only the database call and the checks
            ' are guarded.
            Dim Params(1) As SqlParameter

            Params(0) = New SqlParameter("@UserName", SqlDbType.VarChar, 100)
            Params(0).Direction = ParameterDirection.Input
            Params(0).Value = UserName

            Params(1) = New SqlParameter("@Password", SqlDbType.VarChar, 100)
            Params(1).Direction = ParameterDirection.Input
            Params(1).Value = Password

            Try
                ' It uses Utils.ConnectionString rather than m_conn. The database it reaches
                ' therefore depends on whether CompleteService has already set that property.
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "User_Select_By_UsernameAndPassword", Params)
                If ds Is Nothing Then Return Nothing
                If ds.Tables.Count < 1 Then Return Nothing
                If ds.Tables(0).Rows.Count < 1 Then Return Nothing
                Return ds
            Catch ex As Exception
                Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Saves a maintenance request, then each photo, then asks the database to create a job
        ''' from the request, in that order. Returns True only if all steps finish. Any failure is
        ''' logged and gives False. Because the steps are not in a transaction, a failure can leave
        ''' the request and some photos saved with no job.
        ''' </summary>
        Public Shared Function RequestMaintenace(JSONString As String) As Boolean
            Try
                ' IsNullOrWhiteSpace already covers the empty case. Blank input throws and so
                ' returns False through the Catch.
                If String.IsNullOrEmpty(JSONString) Or String.IsNullOrWhiteSpace(JSONString) Then Throw New Exception("JSONString is required")
                Dim jsonObject = JsonConvert.DeserializeObject(Of web_RequestMaintenance)(JSONString)
                If jsonObject IsNot Nothing Then
                    Dim Params(5) As SqlParameter

                    Params(0) = New SqlParameter("@supplierContactID", SqlDbType.BigInt)
                    Params(0).Direction = ParameterDirection.Input
                    Params(0).Value = jsonObject.supplierContactID

                    Params(1) = New SqlParameter("@supplierMachineConfigID", SqlDbType.BigInt)
                    Params(1).Direction = ParameterDirection.Input
                    Params(1).Value = jsonObject.supplierMachineConfigID

                    Params(2) = New SqlParameter("@jobType", SqlDbType.VarChar)
                    Params(2).Direction = ParameterDirection.Input
                    Params(2).Value = jsonObject.jobType

                    Params(3) = New SqlParameter("@priority", SqlDbType.VarChar)
                    Params(3).Direction = ParameterDirection.Input
                    Params(3).Value = jsonObject.priority

                    Params(4) = New SqlParameter("@location", SqlDbType.VarChar)
                    Params(4).Direction = ParameterDirection.Input
                    Params(4).Value = jsonObject.location

                    Params(5) = New SqlParameter("@notes", SqlDbType.VarChar)
                    Params(5).Direction = ParameterDirection.Input
                    Params(5).Value = jsonObject.notes

                    Dim retDs As DataSet = SqlHelper.ExecuteDataset(m_conn, CommandType.StoredProcedure, "save_web_RequestMaintenance", Params)
                    ' The new request id comes from the "id" column of the first row of the first
                    ' result table. With no row, indexing throws and the method returns False.
                    Dim requestMaintenaceID As Long = retDs.Tables(0).Rows(0)("id")
                    If jsonObject.photos IsNot Nothing Then
                        For Each photo As String In jsonObject.photos
                            ' Null or empty photo entries are skipped rather than stored. Each
                            ' remaining photo is saved in its own call.
                            If photo IsNot Nothing AndAlso photo.Length > 0 Then
                                Dim Params2(1) As SqlParameter
                                Params2(0) = New SqlParameter("@requestMaintenaceID", SqlDbType.BigInt)
                                Params2(0).Direction = ParameterDirection.Input
                                Params2(0).Value = requestMaintenaceID

                                Params2(1) = New SqlParameter("@photo", SqlDbType.NVarChar)
                                Params2(1).Direction = ParameterDirection.Input
                                Params2(1).Value = photo

                                SqlHelper.ExecuteNonQuery(m_conn, CommandType.StoredProcedure, "save_web_RequestMaintenancePhotos", Params2)
                            End If
                        Next
                    End If

                    Dim Params3(0) As SqlParameter
                    Params3(0) = New SqlParameter("@requestMaintenaceID", SqlDbType.BigInt)
                    Params3(0).Direction = ParameterDirection.Input
                    Params3(0).Value = requestMaintenaceID

                    ' This step runs last because the job is built from the request and the photos
                    ' saved above.
                    SqlHelper.ExecuteNonQuery(m_conn, CommandType.StoredProcedure, "save_web_CreateJobFromRequestMaintence", Params3)

                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Errors.LogError.Write(ex)
                Return False
            End Try
        End Function
    End Class
    ''' <summary>
    ''' JSON shape of a completed service submission, deserialized by Newtonsoft.Json. The library
    ''' matches property names without regard to case by default, and one JSON key is renamed
    ''' through an attribute.
    ''' </summary>
    Public Class ParseServiceJSONData
        ''' <summary>
        ''' Backs the jobID property. The exception raised when it is 0 calls it "bookingId".
        ''' </summary>
        Private _bookingId As Long
        Private _supplierContactID As Long
        Private _reading1 As Double
        Private _reading2 As Double
        Private _name As String
        Private _date As String
        Private _startTime As String
        Private _finishTime As String
        Private _notes As String
        Private _signature As String
        Private _Instructions As List(Of ParseServiceInstruction)

        Public Property jobID As Long
            Get
                Return _bookingId
            End Get
            Set(value As Long)
                _bookingId = value
            End Set
        End Property
        Public Property supplierContactID As Long
            Get
                Return _supplierContactID
            End Get
            Set(value As Long)
                _supplierContactID = value
            End Set
        End Property
        ''' <summary>
        ''' Nullable on the outside and non-nullable inside. A JSON null or a missing value reads
        ''' back as 0, never Nothing, so callers can convert it without checks.
        ''' </summary>
        Public Property reading1 As Double?
            Get
                Return _reading1
            End Get
            Set(value As Double?)
                If value Is Nothing Then
                    _reading1 = 0
                Else
                    _reading1 = value
                End If
            End Set
        End Property
        Public Property reading2 As Double?
            Get
                Return _reading2
            End Get
            Set(value As Double?)
                If value Is Nothing Then
                    _reading2 = 0
                Else
                    _reading2 = value
                End If
            End Set
        End Property
        Public Property name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property
        ''' <summary>
        ''' The JSON key "date" maps to this property. The text is parsed later by convertDate,
        ''' which gives Nothing when the text is not a date.
        ''' </summary>
        <JsonProperty("date")>
        Public Property serviceDate As String
            Get
                Return _date
            End Get
            Set(value As String)
                _date = value
            End Set
        End Property
        ''' <summary>
        ''' Expected as "HH:mm" text. It is trimmed before saving and sent in a 5-character
        ''' parameter, so longer text is cut.
        ''' </summary>
        Public Property startTime As String
            Get
                Return _startTime
            End Get
            Set(value As String)
                _startTime = value
            End Set
        End Property
        Public Property finishTime As String
            Get
                Return _finishTime
            End Get
            Set(value As String)
                _finishTime = value
            End Set
        End Property
        Public Property notes As String
            Get
                Return _notes
            End Get
            Set(value As String)
                _notes = value
            End Set
        End Property
        ''' <summary>
        ''' Stored as-is in an NVarChar parameter of unlimited size, so long encoded content fits.
        ''' </summary>
        Public Property signature As String
            Get
                Return _signature
            End Get
            Set(value As String)
                _signature = value
            End Set
        End Property
        ''' <summary>
        ''' May be Nothing when the JSON has no "instructions" key. saveWebDocket_Instructions
        ''' handles that by deleting existing rows and saving none.
        ''' </summary>
        Public Property instructions As List(Of ParseServiceInstruction)
            Get
                Return _Instructions
            End Get
            Set(value As List(Of ParseServiceInstruction))
                _Instructions = value
            End Set
        End Property


    End Class
    ''' <summary>
    ''' One instruction row of a service submission, written through save_webDocketInstructions.
    ''' Missing JSON values keep their type defaults: 0 for instructionID and False for completed.
    ''' Missing strings are turned into empty text when saved.
    ''' </summary>
    Public Class ParseServiceInstruction
        Private _instructionID As Integer
        Private _workPerformed As String
        Private _completed As Boolean
        Private _photo1 As String
        Private _photo2 As String
        Private _photo3 As String
        Private _description As String
        Public Property instructionID As Integer
            Get
                Return _instructionID
            End Get
            Set(value As Integer)
                _instructionID = value
            End Set
        End Property
        Public Property workPerformed As String
            Get
                Return _workPerformed
            End Get
            Set(value As String)
                _workPerformed = value
            End Set
        End Property
        Public Property completed As Boolean
            Get
                Return _completed
            End Get
            Set(value As Boolean)
                _completed = value
            End Set
        End Property
        Public Property photo1 As String
            Get
                Return _photo1
            End Get
            Set(value As String)
                _photo1 = value
            End Set
        End Property
        Public Property photo2 As String
            Get
                Return _photo2
            End Get
            Set(value As String)
                _photo2 = value
            End Set
        End Property
        Public Property photo3 As String
            Get
                Return _photo3
            End Get
            Set(value As String)
                _photo3 = value
            End Set
        End Property
        Public Property description As String
            Get
                Return _description
            End Get
            Set(value As String)
                _description = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Writes one docket header through save_webDocket and returns the id that the procedure
    ''' selects back.
    ''' </summary>
    Public Class webDocket
        ''' <summary>
        ''' Has no Try, so exceptions, including the one for an empty result set, pass up to
        ''' ParseServiceJSON or CompleteService, which return -2.
        ''' </summary>
        Public Shared Function save(webDocketID As Integer, JobID As Integer, SupplierContactID As Integer, reading1 As Long, reading2 As Long, mechanicName As String, serviceDate As DateTime, StartTime As String, FinishTime As String, notes As String, signature As String) As Long
            Dim Params(10) As SqlParameter
            Params(0) = New SqlParameter("@webDocketID", SqlDbType.BigInt)
            Params(0).Direction = ParameterDirection.Input
            Params(0).Value = webDocketID

            ' The sizes given for Int parameters are ignored. Stored procedure parameters are
            ' matched by name, so the array order, such as reading2 coming last, does not matter.
            Params(1) = New SqlParameter("@SupplierContactID", SqlDbType.Int, 4)
            Params(1).Direction = ParameterDirection.Input
            Params(1).Value = SupplierContactID

            Params(2) = New SqlParameter("@JobID", SqlDbType.Int, 4)
            Params(2).Direction = ParameterDirection.Input
            Params(2).Value = JobID

            Params(3) = New SqlParameter("@reading1", SqlDbType.BigInt)
            Params(3).Direction = ParameterDirection.Input
            Params(3).Value = reading1

            Params(4) = New SqlParameter("@mechanicName", SqlDbType.NVarChar, 50)
            Params(4).Direction = ParameterDirection.Input
            Params(4).Value = mechanicName

            Params(5) = New SqlParameter("@serviceDate", SqlDbType.DateTime)
            Params(5).Direction = ParameterDirection.Input
            Params(5).Value = serviceDate

            ' Five characters fit "HH:mm". Longer input is truncated to that size by the
            ' parameter.
            Params(6) = New SqlParameter("@StartTime", SqlDbType.VarChar, 5)
            Params(6).Direction = ParameterDirection.Input
            Params(6).Value = StartTime

            Params(7) = New SqlParameter("@FinishTime", SqlDbType.VarChar, 5)
            Params(7).Direction = ParameterDirection.Input
            Params(7).Value = FinishTime

            Params(8) = New SqlParameter("@notes", SqlDbType.NVarChar, 2000)
            Params(8).Direction = ParameterDirection.Input
            Params(8).Value = notes

            Params(9) = New SqlParameter("@signature", SqlDbType.NVarChar)
            Params(9).Direction = ParameterDirection.Input
            Params(9).Value = signature

            Params(10) = New SqlParameter("@reading2", SqlDbType.BigInt)
            Params(10).Direction = ParameterDirection.Input
            Params(10).Value = reading2

            ' It uses Utils.ConnectionString, so the target database follows whatever
            ' CompleteService or other code last set there.
            Dim retDs As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_webDocket", Params)
            ' The procedure must return at least one row with an "Id" column. That value is
            ' converted to the Long return type.
            Return retDs.Tables(0).Rows(0)("Id")
        End Function

    End Class

    ''' <summary>
    ''' JSON shape read by RequestMaintenace. Every field except photos goes into
    ''' save_web_RequestMaintenance. Each non-empty entry in photos becomes one
    ''' save_web_RequestMaintenancePhotos call.
    ''' </summary>
    Public Class web_RequestMaintenance
        Private _supplierContactID As Long
        Private _supplierMachineConfigID As Long
        Private _jobType As String
        Private _priority As String
        Private _location As String
        Private _notes As String
        Private _photos As List(Of String)
        ''' <summary>
        ''' Long values that are missing from the JSON stay 0 and are passed to the procedure
        ''' unchanged.
        ''' </summary>
        Public Property supplierContactID As Long
            Get
                Return _supplierContactID
            End Get
            Set(value As Long)
                _supplierContactID = value
            End Set
        End Property
        Public Property supplierMachineConfigID As Long
            Get
                Return _supplierMachineConfigID
            End Get
            Set(value As Long)
                _supplierMachineConfigID = value
            End Set
        End Property
        Public Property jobType As String
            Get
                Return _jobType
            End Get
            Set(value As String)
                _jobType = value
            End Set
        End Property
        Public Property priority As String
            Get
                Return _priority
            End Get
            Set(value As String)
                _priority = value
            End Set
        End Property
        Public Property location As String
            Get
                Return _location
            End Get
            Set(value As String)
                _location = value
            End Set
        End Property
        Public Property notes As String
            Get
                Return _notes
            End Get
            Set(value As String)
                _notes = value
            End Set
        End Property
        ''' <summary>
        ''' May be Nothing. RequestMaintenace then saves no photos but still creates the job.
        ''' </summary>
        Public Property photos As List(Of String)
            Get
                Return _photos
            End Get
            Set(value As List(Of String))
                _photos = value
            End Set
        End Property
    End Class


End Namespace
