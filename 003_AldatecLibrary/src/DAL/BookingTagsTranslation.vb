' Fills placeholder tags written as [TAG] in booking messages and DevExpress rich-text documents
' with values read from the database. The Translate overloads look up the job's supplier, asset
' and lead mechanic ids, then run a fixed chain of translators. Each translator calls the stored
' procedure spTagProcessing with a mode string and reads the first row of the first result table:
' every column name, upper-cased, is a tag, and that row's value is its replacement. Image columns
' become resized pictures, and table tags are expanded into generated tables. Document replacement
' also reaches text-box shapes and primary headers and footers, and most failures inside it are
' caught and ignored.
Imports Aldatec.Library.Utils
Imports Aldatec.Library.SystemSettingsExtended
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports System.Drawing
Imports System.Drawing.Imaging
Imports DevExpress.XtraRichEdit.API.Native
Imports System.IO

Namespace DAL
''' <summary>
''' Has only shared members and no fields, so each call works only on the messages and document
''' passed in and on the database results it reads.
''' </summary>
Public Class BookingTagsTranslation

    ''' <summary>
    ''' Wraps a single message in a one-item list, so the caller's object is edited in place. A
    ''' Nothing message becomes a Nothing list, which makes every translator skip message work and
    ''' touch only the document.
    ''' </summary>
    Public Shared Sub Translate(ByVal JobId As Long, ByRef message As BookingMessage, ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document, Optional AssignedRegoOnly As Boolean = False)
        Dim msgs As List(Of BookingMessage) = Nothing
        If Not message Is Nothing Then
            msgs = New List(Of BookingMessage) From {message}
        End If
        Translate(JobId, msgs, RTFDocument, AssignedRegoOnly)
    End Sub
    ''' <summary>
    ''' Main entry point, used by both other overloads. When JobId is 0 or less, or the job is not
    ''' found, all three ids stay 0. Every translator still runs with those zeros, so tags are
    ''' replaced with whatever spTagProcessing returns for id 0, or with empty text when it returns
    ''' columns but no row.
    ''' </summary>
    Public Shared Sub Translate(ByVal JobId As Long, ByRef messages As List(Of BookingMessage), ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document, Optional AssignedRegoOnly As Boolean = False)

        Dim supplierId As Integer = 0
        Dim assetId As Integer = 0
        Dim operatorId As Integer = 0

        If JobId > 0 Then
            Dim jobObject = Job.GetObject(JobId)
            If Not jobObject Is Nothing Then
                supplierId = jobObject.SupplierId
                assetId = jobObject.IDAsset
                operatorId = jobObject.LeadMechanicId
            End If
        End If

        ' Order matters because each step replaces tags by column name. Once an earlier step has
        ' consumed a tag, a later step that returns a column of the same name finds nothing left
        ' to replace, so the earliest step wins.
        translateCompanyTags(messages, RTFDocument)
        translateSupplierTags(messages, supplierId, RTFDocument)
        translateJobTags(messages, JobId, RTFDocument)
        ' Table tags only change the document and are skipped when it is Nothing. The job id is
        ' passed as the Id here and is narrowed from Long to Integer, as it also is for the job
        ' and other translators; a value above Integer.MaxValue raises an OverflowException.
        translateTableTags("TABLE_TAGS", JobId, RTFDocument)
        translateAssetTags(messages, assetId, RTFDocument)
        translateOperatorTags(messages, operatorId, RTFDocument)
        'this function must be at the last
        translateOthers(messages, JobId, RTFDocument)

    End Sub

    ''' <summary>
    ''' Returns plain text only: a new message of the requested type is translated with no document,
    ''' and its resulting Message text is returned.
    ''' </summary>
    Public Shared Function Translate(ByVal JobId As Long, ByVal messageType As SystemSettingsExtended.BookingMessage, ByVal ShowSMSOnSend As Boolean, ByVal sentTo As String, Optional ByVal AssignedRegoOnly As Boolean = False) As String
        Dim sms As New BookingMessage(messageType)
        Translate(JobId, New List(Of BookingMessage) From {sms}, Nothing, AssignedRegoOnly)
        ' Assigning to the function name sets the return value; the text is read after Translate
        ' has changed the message in place.
        Translate = sms.Message
        If ShowSMSOnSend Then
            ' The title defaults to the enum member's name, and the two SMS types get readable
            ' names instead.
            Dim sSmsTitle = messageType.ToString
            If messageType = SystemSettingsExtended.BookingMessage.JobSMS Then sSmsTitle = "Job Message"
            If messageType = SystemSettingsExtended.BookingMessage.CancelledSMS Then sSmsTitle = "Cancellation Message"
        End If
    End Function

    ''' <summary>
    ''' Replace a tag inside a RFT document
    ''' </summary>
    Public Shared Sub replaceATagInRFTDocument(ByVal tag As String, ByVal ReplaceText As String, doc As SubDocument, Optional replaceHeaderFooter As Boolean = True)

        ' Image-tag paths can reach this with a Nothing document when only messages are being
        ' translated, so the method exits quietly.
        If doc Is Nothing Then Exit Sub

        Dim numberOfReplacements As Integer = 0
        ' Errors from the body replacement are caught so that text boxes, headers and footers are
        ' still processed afterwards.
        Try
            ' A value that begins with an HTML doctype is inserted as formatted HTML at the first
            ' match only. Every match is then deleted. For example, if [NOTES] appears twice, the
            ' HTML shows once at the first spot and the second [NOTES] disappears. This branch
            ' searches case-sensitively.
            If (ReplaceText.StartsWith("<!DOCTYPE html")) Then
                '4.1 all tags
                Dim searchResults = doc.FindAll(String.Format("[{0}]", tag), SearchOptions.CaseSensitive)
                If searchResults.Length > 0 Then doc.InsertHtmlText(searchResults(0).Start, ReplaceText)
                numberOfReplacements = doc.ReplaceAll(String.Format("[{0}]", tag), "", SearchOptions.CaseSensitive)
            Else
                ' Plain values replace every whole-word match of the bracketed tag.
                numberOfReplacements = doc.ReplaceAll(String.Format("[{0}]", tag), ReplaceText, SearchOptions.WholeWord)
            End If
        Catch ex As Exception

        End Try
        Try
            ' Text boxes inside floating shapes have their own sub-documents, which the body
            ' replacement above does not reach, so each one is processed recursively. A text-box
            ' sub-document is not a Document, so the header and footer branch does nothing inside
            ' it.
            For Each shape As DevExpress.XtraRichEdit.API.Native.Shape In doc.Shapes
                If shape.ShapeFormat IsNot Nothing AndAlso shape.ShapeFormat.TextBox IsNot Nothing Then
                    Dim subDoc1 As DevExpress.XtraRichEdit.API.Native.SubDocument = shape.ShapeFormat.TextBox.Document
                    replaceATagInRFTDocument(tag, ReplaceText, subDoc1)
                End If
            Next shape

        Catch ex As Exception

        End Try

        'Replacing texts into HEADER/FOOTER section.
        If replaceHeaderFooter AndAlso TypeOf doc Is DevExpress.XtraRichEdit.API.Native.Document Then
            'Get and process Header/Footer Section.
            Dim subDoc3 As DevExpress.XtraRichEdit.API.Native.Document = DirectCast(doc, DevExpress.XtraRichEdit.API.Native.Document)
            ' Only full documents have sections, and only the Primary header and footer of each
            ' section are handled; other header and footer types keep their tags.
            For Each section As DevExpress.XtraRichEdit.API.Native.Section In subDoc3.Sections

                If section.HasHeader(DevExpress.XtraRichEdit.API.Native.HeaderFooterType.Primary) Then
                    Dim subDoc As DevExpress.XtraRichEdit.API.Native.SubDocument = Nothing
                    Try
                        ' Each header or footer edit is opened with BeginUpdate and closed in
                        ' Finally, so the edit is always closed even when replacement throws. The
                        ' recursive call passes False so that it cannot walk into sections again.
                        subDoc = section.BeginUpdateHeader()
                        replaceATagInRFTDocument(tag, ReplaceText, subDoc, False)
                    Catch ex As Exception

                    Finally
                        If subDoc IsNot Nothing Then
                            section.EndUpdateHeader(subDoc)
                        End If
                    End Try
                End If

                If section.HasFooter(DevExpress.XtraRichEdit.API.Native.HeaderFooterType.Primary) Then
                    Dim subDoc As DevExpress.XtraRichEdit.API.Native.SubDocument = Nothing
                    Try
                        subDoc = section.BeginUpdateFooter()
                        replaceATagInRFTDocument(tag, ReplaceText, subDoc, False)
                    Catch ex As Exception

                    Finally
                        If subDoc IsNot Nothing Then
                            section.EndUpdateFooter(subDoc)
                        End If
                    End Try
                End If
            Next section
        End If

    End Sub
    ''' <summary>
    ''' Runs last in the chain, with mode Translate_Others keyed by job id. The first table is read
    ''' here without checking the table count, so a call that returns no result set throws out to
    ''' Translate's caller.
    ''' </summary>
    Private Shared Sub translateOthers(ByRef messages As List(Of BookingMessage), ByVal JobId As Integer, Optional ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document = Nothing)
        ' A VB array bound of 2 gives three slots, 0 to 2: the id, the mode and the user.
        Dim prams(2) As SqlClient.SqlParameter
        prams(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        prams(0).Direction = Data.ParameterDirection.Input
        prams(0).Value = JobId
        prams(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prams(1).Direction = Data.ParameterDirection.Input
        prams(1).Value = "Translate_Others"
        prams(2) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        prams(2).Direction = Data.ParameterDirection.Input
        ' Every spTagProcessing call also sends the user id held in GlobalApp.UsUserID.
        prams(2).Value = GlobalApp.UsUserID

        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spTagProcessing", prams)
        TranslateFromDataTable(ds.Tables(0), messages, RTFDocument)

    End Sub
    ''' <summary>
    ''' Same pattern as translateOthers, with mode Translate_Job. It also reads Tables(0) without a
    ''' count check.
    ''' </summary>
    Private Shared Sub translateJobTags(ByRef messages As List(Of BookingMessage), ByVal JobId As Integer, Optional ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document = Nothing)
        Dim prams(2) As SqlClient.SqlParameter
        prams(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        prams(0).Direction = Data.ParameterDirection.Input
        prams(0).Value = JobId
        prams(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prams(1).Direction = Data.ParameterDirection.Input
        prams(1).Value = "Translate_Job"
        prams(2) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        prams(2).Direction = Data.ParameterDirection.Input
        prams(2).Value = GlobalApp.UsUserID

        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spTagProcessing", prams)
        TranslateFromDataTable(ds.Tables(0), messages, RTFDocument)
    End Sub
    ''' <summary>
    ''' Supplier tags are keyed by the job's SupplierId, which is 0 when no job was found. An empty
    ''' result set leaves the supplier tags untouched.
    ''' </summary>
    Private Shared Function translateSupplierTags(ByRef messages As List(Of BookingMessage), ByVal SupplierID As Integer, Optional ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document = Nothing) As Boolean

        Dim prams(2) As SqlClient.SqlParameter
        prams(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        prams(0).Direction = Data.ParameterDirection.Input
        prams(0).Value = SupplierID
        prams(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prams(1).Direction = Data.ParameterDirection.Input
        prams(1).Value = "Translate_Supplier"
        prams(2) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        prams(2).Direction = Data.ParameterDirection.Input
        prams(2).Value = GlobalApp.UsUserID

        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spTagProcessing", prams)
        If ds.Tables.Count > 0 Then TranslateFromDataTable(ds.Tables(0), messages, RTFDocument)

    End Function
    ''' <summary>
    ''' Company tags need no id, only the mode and the user. The logo column is turned into a
    ''' picture first and then excluded from the text pass. Without that exclusion, the tag would be
    ''' overwritten with the column's raw text, such as a base64 string or the type name of a byte
    ''' array.
    ''' </summary>
    Public Shared Function translateCompanyTags(ByRef messages As List(Of BookingMessage), Optional ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document = Nothing) As Boolean

        Dim prams(1) As SqlClient.SqlParameter
        prams(0) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prams(0).Direction = Data.ParameterDirection.Input
        prams(0).Value = "Translate_System"
        prams(1) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        prams(1).Direction = Data.ParameterDirection.Input
        prams(1).Value = GlobalApp.UsUserID

        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spTagProcessing", prams)
        If ds.Tables.Count > 0 Then

            ' This runs before the text pass because the text pass would otherwise consume or
            ' blank out the [COMPANYLOGO] tag.
            translateImageTags({"COMPANYLOGO"}, ds.Tables(0), RTFDocument)
            TranslateFromDataTable(ds.Tables(0), messages, RTFDocument, {"COMPANYLOGO"})
        End If

    End Function
    ''' <summary>
    ''' Same two-step pattern as the company tags, with ASSETPHOTO as the image column and the asset
    ''' id as the key.
    ''' </summary>
    Public Shared Sub translateAssetTags(ByRef messages As List(Of BookingMessage), IDAsset As Integer, Optional ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document = Nothing)

        Dim prams(2) As SqlClient.SqlParameter
        prams(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        prams(0).Direction = Data.ParameterDirection.Input
        prams(0).Value = IDAsset
        prams(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prams(1).Direction = Data.ParameterDirection.Input
        prams(1).Value = "Translate_Asset"
        prams(2) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        prams(2).Direction = Data.ParameterDirection.Input
        prams(2).Value = GlobalApp.UsUserID

        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spTagProcessing", prams)

        If ds.Tables.Count > 0 Then
            translateImageTags({"ASSETPHOTO"}, ds.Tables(0), RTFDocument)
            TranslateFromDataTable(ds.Tables(0), messages, RTFDocument, {"ASSETPHOTO"})
        End If
    End Sub
    ''' <summary>
    ''' Uses the same ASSETPHOTO image column as the asset step. Because the asset step runs first,
    ''' an [ASSETPHOTO] tag is only still present here if the asset result had no row, lacked that
    ''' column, or held null in it.
    ''' </summary>
    Public Shared Sub translateOperatorTags(ByRef messages As List(Of BookingMessage), OperatorId As Integer, Optional ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document = Nothing)

        Dim prams(2) As SqlClient.SqlParameter
        prams(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        prams(0).Direction = Data.ParameterDirection.Input
        prams(0).Value = OperatorId
        prams(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prams(1).Direction = Data.ParameterDirection.Input
        prams(1).Value = "Translate_Operator"
        prams(2) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        prams(2).Direction = Data.ParameterDirection.Input
        prams(2).Value = GlobalApp.UsUserID

        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spTagProcessing", prams)

        If ds.Tables.Count > 0 Then
            translateImageTags({"ASSETPHOTO"}, ds.Tables(0), RTFDocument)
            TranslateFromDataTable(ds.Tables(0), messages, RTFDocument, {"ASSETPHOTO"})
        End If
    End Sub
    ''' <summary>
    ''' Works on the first row only. A tag whose column is missing or null is skipped entirely, and
    ''' because callers also exclude it from the text pass, its [TAG] text stays in the document and
    ''' in the messages.
    ''' </summary>
    Public Shared Sub translateImageTags(ImageTags As String(), data As DataTable, ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document)
        Dim dr As DataRow = Nothing
        If data.Rows.Count > 0 Then dr = data.Rows(0)
        For Each tag As String In ImageTags
            If dr IsNot Nothing AndAlso data.Columns.Contains(tag) AndAlso dr IsNot Nothing AndAlso Not DBNull.Value.Equals(dr(tag)) Then
                Dim objData = dr(tag)
                ' Binary columns go to the byte overload; any other type is turned into a string
                ' and decoded as base64. Both overloads fit the picture into a 200 by 100 size.
                If objData.GetType Is GetType(Byte()) Then
                    translateImageTag(tag.ToUpper, DirectCast(objData, Byte()), RTFDocument, 200, 100)
                Else
                    translateImageTag(tag.ToUpper, objData.ToString, RTFDocument, 200, 100)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' On a null array, a failed decode, or any exception (including a resized image that is not a
    ''' Bitmap and so fails the cast), the tag is replaced with empty text rather than left visible.
    ''' </summary>
    Public Shared Sub translateImageTag(Tag As String, imageBytes As Byte(), ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document, Optional ImageWidth As Integer = 200, Optional ImageHeight As Integer = 100)

        If imageBytes IsNot Nothing Then
            Try
                Dim img As Image = Aldatec.Library.Utils.ConvertBytes2Image(imageBytes)
                If img IsNot Nothing Then
                    ' Using disposes the decoded original once the resized copy has been inserted.
                    Using img
                        ' The resized copy stays undisposed: the document holds it until it is saved or exported.
                        Dim imgResize As Image = Aldatec.Library.Utils.ResizeImage(img, New Size(ImageWidth, ImageHeight), True)
                        replaceAnImageTagInRFTDocument(Tag.ToUpper, {DirectCast(imgResize, Bitmap)}, RTFDocument)
                    End Using
                Else
                    replaceATagInRFTDocument(Tag.ToUpper, "", RTFDocument)
                End If
            Catch ex As Exception
                replaceATagInRFTDocument(Tag.ToUpper, "", RTFDocument)
            End Try
        Else
            replaceATagInRFTDocument(Tag.ToUpper, "", RTFDocument)
        End If

    End Sub
    ''' <summary>
    ''' Base64 counterpart of the byte overload, with the same fallbacks: an empty string, a failed
    ''' decode or an exception each blank the tag.
    ''' </summary>
    Public Shared Sub translateImageTag(Tag As String, ImageString As String, ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document, Optional ImageWidth As Integer = 200, Optional ImageHeight As Integer = 100)

        If Not String.IsNullOrEmpty(ImageString) AndAlso ImageString.Length > 0 Then
            Try
                Dim img As Image = Aldatec.Library.Utils.convertBased642Image(ImageString)
                If img IsNot Nothing Then
                    Using img
                        ' The resized copy stays undisposed: the document holds it until it is saved or exported.
                        Dim imgResize As Image = Aldatec.Library.Utils.ResizeImage(img, New Size(ImageWidth, ImageHeight), True)
                        replaceAnImageTagInRFTDocument(Tag.ToUpper, {DirectCast(imgResize, Bitmap)}, RTFDocument)
                    End Using
                Else
                    replaceATagInRFTDocument(Tag.ToUpper, "", RTFDocument)
                End If
            Catch ex As Exception
                replaceATagInRFTDocument(Tag.ToUpper, "", RTFDocument)
            End Try
        Else
            replaceATagInRFTDocument(Tag.ToUpper, "", RTFDocument)
        End If
    End Sub
    ''' <summary>
    ''' Columns, not rows, drive the loop. Each column name upper-cased is the tag, and the value
    ''' comes from the first row only. For example, a column BranchName holding "North Depot"
    ''' replaces [BRANCHNAME] with "North Depot". With no row, or a null value, every tag is still
    ''' replaced, with empty text.
    ''' </summary>
    Public Shared Sub TranslateFromDataTable(data As DataTable, ByRef messages As List(Of BookingMessage), ByRef RTFDocument As DevExpress.XtraRichEdit.API.Native.Document, Optional ExceptionTags() As String = Nothing)

        Dim dr As DataRow = Nothing
        ' Any rows after the first are ignored.
        If data.Rows.Count > 0 Then dr = data.Rows(0)

        Dim ReplaceText As String
        Dim upperTag As String
        For Each dc As DataColumn In data.Columns
            ReplaceText = ""
            upperTag = dc.ColumnName.ToUpper
            ' Exception entries are compared with the upper-cased column name and the comparison
            ' is case-sensitive, so entries must be written in upper case.
            If (Not ExceptionTags Is Nothing AndAlso ExceptionTags.Contains(upperTag)) Then
                'nothing to do
            Else
                ' The row is read with the upper-cased name. DataRow lookup by name ignores case
                ' unless the table is set as case-sensitive, so this still finds the original
                ' column.
                If dr IsNot Nothing AndAlso Not DBNull.Value.Equals(dr(upperTag)) Then
                    ReplaceText = dr(upperTag).ToString()
                End If
                If messages IsNot Nothing Then replaceMessage(upperTag, ReplaceText, messages)
                If RTFDocument IsNot Nothing Then replaceATagInRFTDocument(upperTag, ReplaceText, RTFDocument)
            End If
        Next

        dr = Nothing
    End Sub
    ''' <summary>
    ''' Hands the tag and its text to each message in turn, skipping Nothing entries.
    ''' </summary>
    Private Shared Sub replaceMessage(tag As String, ReplaceText As String, ByRef messages As List(Of BookingMessage))

        For Each msg In messages
            If msg Is Nothing Then Continue For
            msg.TranslateField_New(tag, ReplaceText)
        Next
    End Sub


    ''' <summary>
    ''' Inserts every given bitmap at the start of each whole-word match, then deletes the tag text,
    ''' so only the pictures remain. Exits with no change for a Nothing document or an empty image
    ''' array.
    ''' </summary>
    Public Shared Sub replaceAnImageTagInRFTDocument(ByVal tag As String, imgs As Bitmap(), doc As SubDocument, Optional replaceHeaderFooter As Boolean = True)

        If doc Is Nothing Then Exit Sub
        If imgs Is Nothing OrElse imgs.Length = 0 Then Exit Sub

        ' Matches are found before any insertion, and the tag text is removed only afterwards, so
        ' the tags still mark where the pictures go.
        Dim searchResults() As DocumentRange = doc.FindAll(String.Format("[{0}]", tag), SearchOptions.WholeWord)
        If searchResults.Length > 0 Then
            Try
                For Each r As DocumentRange In searchResults
                    For Each img As Bitmap In imgs
                        doc.Images.Insert(r.Start, img)
                    Next
                Next
            Catch ex As Exception

            End Try
        End If
        ' Text boxes are searched to two levels of nesting, written out inline rather than
        ' recursively, and each level removes its own tags. A failure in one shape is caught so
        ' the remaining shapes are still processed.
        For Each shape As DevExpress.XtraRichEdit.API.Native.Shape In doc.Shapes
            Try
                If shape.ShapeFormat IsNot Nothing AndAlso shape.ShapeFormat.TextBox IsNot Nothing Then
                    Dim subdoc As DevExpress.XtraRichEdit.API.Native.SubDocument = shape.ShapeFormat.TextBox.Document

                    searchResults = subdoc.FindAll(String.Format("[{0}]", tag), SearchOptions.WholeWord)
                    If searchResults.Length > 0 Then
                        For Each r As DocumentRange In searchResults
                            For Each img As Bitmap In imgs
                                subdoc.Images.Insert(r.Start, img)
                            Next
                        Next
                    End If
                    subdoc.ReplaceAll(String.Format("[{0}]", tag), String.Empty, SearchOptions.WholeWord)
                    For Each subshape As DevExpress.XtraRichEdit.API.Native.Shape In subdoc.Shapes
                        If subshape.ShapeFormat IsNot Nothing AndAlso subshape.ShapeFormat.TextBox IsNot Nothing Then
                            Dim subsubdoc As DevExpress.XtraRichEdit.API.Native.SubDocument = subshape.ShapeFormat.TextBox.Document
                            searchResults = subsubdoc.FindAll(String.Format("[{0}]", tag), SearchOptions.WholeWord)
                            If searchResults.Length > 0 Then
                                For Each r As DocumentRange In searchResults
                                    For Each img As Bitmap In imgs
                                        subsubdoc.Images.Insert(r.Start, img)
                                    Next
                                Next
                            End If
                            subsubdoc.ReplaceAll(String.Format("[{0}]", tag), String.Empty, SearchOptions.WholeWord)
                        End If
                    Next
                End If
            Catch ex As Exception
            End Try
        Next

        ' Body tags are removed even when no image was inserted there.
        doc.ReplaceAll(String.Format("[{0}]", tag), String.Empty, SearchOptions.WholeWord)

        ' Same Primary header and footer walk as the text version. Each edit is closed in Finally,
        ' and the recursive call passes False so it does not re-enter sections.
        If replaceHeaderFooter AndAlso TypeOf doc Is DevExpress.XtraRichEdit.API.Native.Document Then
            'Get and process Header/Footer Section.
            Dim subDoc3 As DevExpress.XtraRichEdit.API.Native.Document = DirectCast(doc, DevExpress.XtraRichEdit.API.Native.Document)
            For Each section As DevExpress.XtraRichEdit.API.Native.Section In subDoc3.Sections
                If section.HasHeader(DevExpress.XtraRichEdit.API.Native.HeaderFooterType.Primary) Then
                    Dim subDoc As DevExpress.XtraRichEdit.API.Native.SubDocument = Nothing
                    Try
                        subDoc = section.BeginUpdateHeader()
                        replaceAnImageTagInRFTDocument(tag, imgs, subDoc, False)
                    Catch ex As Exception

                    Finally
                        If subDoc IsNot Nothing Then
                            section.EndUpdateHeader(subDoc)
                        End If
                    End Try
                End If
                If section.HasFooter(DevExpress.XtraRichEdit.API.Native.HeaderFooterType.Primary) Then
                    Dim subDoc As DevExpress.XtraRichEdit.API.Native.SubDocument = Nothing
                    Try
                        subDoc = section.BeginUpdateFooter()
                        replaceAnImageTagInRFTDocument(tag, imgs, subDoc, False)
                    Catch ex As Exception

                    Finally
                        If subDoc IsNot Nothing Then
                            section.EndUpdateFooter(subDoc)
                        End If
                    End Try
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' A Nothing document ends the method at once, so message-only translation never builds tables.
    ''' The mode string selects which tag names TagUtils.getTags returns, and the Id is passed on to
    ''' the data query.
    ''' </summary>
    Public Shared Sub translateTableTags(ByVal mode As String, ByVal Id As Integer, ByRef rc As DevExpress.XtraRichEdit.API.Native.Document)
        '1. get all tags table system
        If rc Is Nothing Then Exit Sub
        Dim TableTags = TagUtils.getTags(mode, False)

        '2. loop into residtemp and check tags exist
        For Each tag As String In TableTags
            ' Each tag has its own Try, so a failing table leaves the other table tags to be
            ' processed.
            Try
                translateTableTag(tag, Id, rc)
            Catch ex As Exception

            End Try
        Next
    End Sub
    ''' <summary>
    ''' Builds one table at the first match of the tag, then removes every match. If the tag is
    ''' absent, no query is run. If the query returns no data rows, the tag is only removed.
    ''' </summary>
    Private Shared Sub translateTableTag(ByVal tag As String, Id As Integer, ByRef rc As DevExpress.XtraRichEdit.API.Native.Document)
        '3. we will get data relate to this table tag
        '3.0 check the tag is exist

        Dim searchResults() As DocumentRange = rc.FindAll(String.Format("[{0}]", tag), SearchOptions.WholeWord)

        ' The three result tables are read by position (configuration, column definitions, data
        ' rows), so the order in which the query returns them is a precondition.
        If searchResults.Length > 0 Then
            '4. Build table

            Dim ds = ProcessTemplateDataFunctions.getDataOfTableTag(Id, tag)
            Dim tb = ds.Tables(0) 'table
            Dim tbc = ds.Tables(1) 'table columns
            Dim data = ds.Tables(2) 'table rows

            If data.Rows.Count > 0 Then 'create table

                ' The header and data writers address one cell per column-definition row.
                ' Definitions beyond NumberOfColumn throw inside the Try below, which stops
                ' filling the table part-way.
                Dim tbCol As Integer = tb.Rows(0)("NumberOfColumn")
                ' One extra row holds the headers. For example, 5 data rows and NumberOfColumn 4
                ' give a table of 6 rows by 4 columns.
                Dim tbRow As Integer = data.Rows.Count + 1
                Dim tbBegin As DocumentPosition = searchResults(0).Start

                ' The table is created at the tag's start, so it appears where the tag was, and
                ' the tag text is removed afterwards.
                Dim tb1 As Table = rc.Tables.Create(tbBegin, tbRow, tbCol, DevExpress.XtraRichEdit.API.Native.AutoFitBehaviorType.FixedColumnWidth)
                Try
                    tb1.BeginUpdate()
                    tb1.TableLayout = DevExpress.XtraRichEdit.API.Native.TableLayoutType.Fixed

                    'formating table (in my case setting the border of the generated table).
                    processTableBorders(tb1, tb)


                    processTableHeaders(tbc, tb1, rc)
                    processTableData(tbc, data, tb1, rc)

                Catch ex As Exception

                Finally
                    ' EndUpdate sits in Finally so the batch update is closed even when formatting
                    ' or filling throws.
                    tb1.EndUpdate()
                End Try
            End If

        End If
        rc.ReplaceAll(String.Format("[{0}]", tag), String.Empty, SearchOptions.WholeWord)
    End Sub
    ''' <summary>
    ''' Borders are changed only when isFormatTableBorder is true; otherwise the table keeps the
    ''' default borders it was created with.
    ''' </summary>
    Private Shared Sub processTableBorders(ByRef tb As DevExpress.XtraRichEdit.API.Native.Table, tbConfig As DataTable)
        tb.TableLayout = DevExpress.XtraRichEdit.API.Native.TableLayoutType.Fixed
        Dim tableConfig As DataRow = tbConfig.Rows(0)
        ' Each of the six border edges takes its style from the configuration column of the same
        ' name.
        If Not tableConfig("isFormatTableBorder") Then Exit Sub
        tb.Borders.Bottom.LineStyle = getTableBorderStyle(tableConfig("Bottom").ToString())
        tb.Borders.Left.LineStyle = getTableBorderStyle(tableConfig("Left").ToString())
        tb.Borders.Right.LineStyle = getTableBorderStyle(tableConfig("Right").ToString())
        tb.Borders.Top.LineStyle = getTableBorderStyle(tableConfig("Top").ToString())
        tb.Borders.InsideHorizontalBorder.LineStyle = getTableBorderStyle(tableConfig("InsideHorizontalBorder").ToString())
        tb.Borders.InsideVerticalBorder.LineStyle = getTableBorderStyle(tableConfig("InsideVerticalBorder").ToString())

        ' One thickness value is applied to all six edges.
        Dim LineThicknes As Single = tableConfig("LineThicknes")
        tb.Borders.Bottom.LineThickness = LineThicknes
        tb.Borders.Left.LineThickness = LineThicknes
        tb.Borders.Right.LineThickness = LineThicknes
        tb.Borders.Top.LineThickness = LineThicknes
        tb.Borders.InsideHorizontalBorder.LineThickness = LineThicknes
        tb.Borders.InsideVerticalBorder.LineThickness = LineThicknes
    End Sub
    ''' <summary>
    ''' Matches the configured text against the enum member names exactly, case included, so the
    ''' same letters in another case fall back to None, as do empty and unknown values.
    ''' </summary>
    Private Shared Function getTableBorderStyle(style As String) As DevExpress.XtraRichEdit.API.Native.TableBorderLineStyle
        If String.IsNullOrEmpty(style) OrElse style.Length() = 0 Then Return DevExpress.XtraRichEdit.API.Native.TableBorderLineStyle.None

        Dim Values As System.Array = System.[Enum].GetValues(GetType(DevExpress.XtraRichEdit.API.Native.TableBorderLineStyle))
        For Each itm As DevExpress.XtraRichEdit.API.Native.TableBorderLineStyle In Values
            If itm.ToString = style.ToString Then
                Return itm
            End If
        Next
        Return DevExpress.XtraRichEdit.API.Native.TableBorderLineStyle.None
    End Function
    ''' <summary>
    ''' Same exact-name matching for alignment, with Left as the fallback. For example, "Center"
    ''' gives Center, but "center" gives Left.
    ''' </summary>
    Private Shared Function getTableCellAlignment(Alignment As String) As DevExpress.XtraRichEdit.API.Native.ParagraphAlignment
        If String.IsNullOrEmpty(Alignment) OrElse Alignment.Length() = 0 Then Return DevExpress.XtraRichEdit.API.Native.ParagraphAlignment.Left

        Dim Values As System.Array = System.[Enum].GetValues(GetType(DevExpress.XtraRichEdit.API.Native.ParagraphAlignment))
        For Each itm As DevExpress.XtraRichEdit.API.Native.ParagraphAlignment In Values
            If itm.ToString = Alignment.ToString Then
                Return itm
            End If
        Next
        Return DevExpress.XtraRichEdit.API.Native.ParagraphAlignment.Left
    End Function

    ''' <summary>
    ''' Writes each column definition's DisplayName into header row 0. The cell index inserPos
    ''' advances in step with the definition row, so the nth definition fills the nth column.
    ''' </summary>
    Private Shared Sub processTableHeaders(tbConfig As DataTable, ByRef tb As DevExpress.XtraRichEdit.API.Native.Table, ByRef rc As DevExpress.XtraRichEdit.API.Native.Document)
        Dim pp As DevExpress.XtraRichEdit.API.Native.ParagraphProperties = Nothing
        Dim cp As DevExpress.XtraRichEdit.API.Native.CharacterProperties = Nothing
        Dim header As DevExpress.XtraRichEdit.API.Native.DocumentRange
        Dim inserPos As Integer = 0

        Dim ColumnWidth As Single = 0
        Dim DataFontSize As Integer = 0


        Dim enableFontSize As Boolean = tbConfig.Columns.Contains("fontSize")
        For i As Integer = 0 To tbConfig.Rows.Count - 1
            Dim row As DataRow = tbConfig.Rows(i)
            If enableFontSize Then DataFontSize = row("fontSize")
            ' The returned range covers just the inserted text, which is what the following
            ' character and paragraph formatting apply to.
            header = rc.InsertSingleLineText(tb(0, inserPos).Range.[Start], row("DisplayName").ToString())
            ' Formatting runs whenever a fontSize column exists, even if the header is neither
            ' bold nor italic. A font size of 0 leaves the size unchanged.
            If row("isBold") Or row("isItalic") Or enableFontSize Then
                cp = rc.BeginUpdateCharacters(header)
                cp.Bold = CBool(row("isBold"))
                cp.Italic = CBool(row("isItalic"))
                If enableFontSize AndAlso DataFontSize <> 0 Then cp.FontSize = DataFontSize

                rc.EndUpdateCharacters(cp)
            End If
            'column width of header
            ColumnWidth = 0
            ' The width is read in inches. A value that does not parse, or is 0 or less, leaves
            ' the cell width unchanged.
            Single.TryParse(row("ColumnWidth").ToString(), ColumnWidth)
            If ColumnWidth > 0 Then
                tb.Rows.First.Cells(inserPos).PreferredWidthType = DevExpress.XtraRichEdit.API.Native.WidthType.Fixed
                ' Document units are 1/300 inch, so a ColumnWidth of 1.5 gives a preferred width
                ' of 450.
                tb.Rows.First.Cells(inserPos).PreferredWidth = DevExpress.Office.Utils.Units.InchesToDocumentsF(ColumnWidth)
            End If
            'Align text in column
            If row("Alignment").ToString().Length > 0 Then
                pp = rc.BeginUpdateParagraphs(header)
                pp.Alignment = getTableCellAlignment(row("Alignment").ToString())
                rc.EndUpdateParagraphs(pp)
            End If


            inserPos += 1
        Next

    End Sub

    ''' <summary>
    ''' Each data row y fills table row y + 1, because row 0 holds the headers, and each column
    ''' definition x fills column x with the value of its fieldName.
    ''' </summary>
    Private Shared Sub processTableData(tbColumns As System.Data.DataTable, tbData As System.Data.DataTable, ByRef tb As DevExpress.XtraRichEdit.API.Native.Table, ByRef rc As DevExpress.XtraRichEdit.API.Native.Document)
        Dim data As DevExpress.XtraRichEdit.API.Native.DocumentRange
        Dim pp As DevExpress.XtraRichEdit.API.Native.ParagraphProperties = Nothing
        Dim cp As DevExpress.XtraRichEdit.API.Native.CharacterProperties = Nothing

        Dim isHTMLEnable = tbColumns.Columns.Contains("isHTML")
        Dim enableFontSize As Boolean = tbColumns.Columns.Contains("fontSize")
        Dim dataFontSize As Integer = 0
        For y As Integer = 0 To tbData.Rows.Count - 1

            Dim row As System.Data.DataRow = tbData.Rows(y)
            For x As Integer = 0 To tbColumns.Rows.Count - 1
                Dim col As DataRow = tbColumns.Rows(x)
                ' Cells that have no range are skipped rather than written.
                If tb(y + 1, x).Range Is Nothing Then Continue For

                'If field is image, we will not cover content
                If col("isImage") Then

                    ' Image cells default to a 200 by 200 size unless the definitions include
                    ' imgWidth and imgHeight columns.
                    Dim imgWidth As Image = Nothing
                    'get the image and insert into 
                    Try
                        Dim w As Integer = 200
                        Dim h As Integer = 200
                        If col.Table.Columns.Contains("imgWidth") Then w = col("imgWidth")
                        If col.Table.Columns.Contains("imgHeight") Then h = col("imgHeight")
                        ' The field is treated as base64 only when it is longer than 20
                        ' characters. A null field fails the conversion to String inside the Try,
                        ' and like a failed decode, it leaves the cell empty.
                        If Not String.IsNullOrEmpty(row(col("fieldName").ToString)) AndAlso row(col("fieldName").ToString).Length > 20 Then
                            imgWidth = Aldatec.Library.Utils.convertBased642Image(row(col("fieldName").ToString))
                            If imgWidth IsNot Nothing Then
                                imgWidth = Aldatec.Library.Utils.ResizeImage(imgWidth, New Size(w, h), True)
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                    ' After an image cell, the loop moves on, so text formatting never applies to
                    ' image cells.
                    If imgWidth IsNot Nothing Then
                        rc.Images.Insert(tb(y + 1, x).Range.Start, imgWidth)
                    End If
                    Continue For
                End If

                ' The isHTML column is optional. When it is present and true, the value is
                ' inserted as formatted HTML; otherwise it is inserted as text, where a null value
                ' becomes empty text.
                If isHTMLEnable AndAlso col("isHTML") Then
                    data = rc.InsertHtmlText(tb(y + 1, x).Range.[Start], row(col("fieldName").ToString()).ToString())
                Else
                    data = rc.InsertText(tb(y + 1, x).Range.[Start], row(col("fieldName").ToString()).ToString())
                End If


                ' Without a fontSize column, the size stays 0 and is never applied.
                If enableFontSize Then dataFontSize = col("fontSize")

                ' When a fontSize column exists, this block runs for every cell and writes Bold
                ' and Italic from the definition, which replaces any bold or italic that came from
                ' inserted HTML.
                If col("isCellBold") Or col("isCellItalic") Or enableFontSize Then
                    cp = rc.BeginUpdateCharacters(data)
                    cp.Bold = CBool(col("isCellBold"))
                    cp.Italic = CBool(col("isCellItalic"))
                    If dataFontSize <> 0 Then cp.FontSize = dataFontSize

                    rc.EndUpdateCharacters(cp)
                End If
                'align cell
                If col("CellAlignment").ToString().Length > 0 Then
                    ' Alignment is applied only when CellAlignment is non-empty; names are matched
                    ' by getTableCellAlignment.
                    pp = rc.BeginUpdateParagraphs(data)
                    pp.Alignment = getTableCellAlignment(col("CellAlignment").ToString())
                    rc.EndUpdateParagraphs(pp)
                End If


            Next
        Next
    End Sub


End Class
End Namespace
