' Builds the schedule dialog and saves a new schedule. Both public constructors chain to the
' private one, so InitializeComponent runs before the operation type and ID are stored. AddMe
' validates, saves the header, then saves details under the returned key.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors

Partial Public Class frmAddEditSchedule
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal tmOperation As Operation)
        Me.New()
        Me.m_operationType = tmOperation
    End Sub
    Public Sub New(ByVal tmOperation As Operation, ByVal fuelTypeID As Integer)
        Me.New(tmOperation)
        ' The integer passed as fuelTypeID becomes the form's m_ID.
        Me.m_ID = fuelTypeID
    End Sub
    Private Sub AddMe()
        Try
            If FormIsValid = False Then Exit Sub
            Dim service = getCurrentObject()
            Dim result As Long = PMSchedule.Save(service, GlobalApp.USUserID)
            ' A positive result is the new key; zero or less becomes an exception, so the catch
            ' logs it and the dialog stays open.
            If result > 0 Then
                Me.m_ID = CInt(result)
                ' Details are saved only after the header has its key.
                Me.SaveDetail(result)
            Else
                Throw New Exception("Cannot save data")
            End If

            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LogError.Write("System error adding a new Schedule.", _
            "Adding a new Schedule - operation was interrupted due to a system error.", _
            "Please check the error below and try again.", ex, _
            MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#Region " Windows Form Designer generated code "
    Dim m_selectedGridLayout As String = String.Empty
    Dim m_selectedGridLayoutID As Integer = -1
#End Region
End Class
