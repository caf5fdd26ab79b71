' Job settings panel: InitMe copies a SystemSetting into the checkbox and two combo boxes once,
' the change handlers mark the panel dirty, and save writes all three values back only when the
' panel is both loaded and dirty.
Imports Aldatec.Library

Public Class ctrSettingJob
    Implements ISetting

  Private mIsLoaded As Boolean = False
  Private mIsDirty As Boolean = False

  Public ReadOnly Property isDirty As Boolean Implements ISetting.isDirty
    Get
      Return mIsDirty
    End Get
  End Property

  Public Sub InitMe(ByVal settings As DAL.SystemSetting) Implements ISetting.InitMe
    ' A null settings leaves the panel unloaded, so save stays a no-op until a later successful
    ' InitMe.
    If mIsLoaded OrElse settings Is Nothing Then Return
    LoadSystemSettings(settings)
    mIsLoaded = True
    ' Assigning control values in LoadSystemSettings fires the change handlers, so dirty is
    ' cleared afterwards.
    mIsDirty = False
  End Sub


  Public Sub save() Implements ISetting.save
    If Not mIsLoaded Then Return
    If Not mIsDirty Then Return

    ' Stored values are combo indexes, so item order must match the saved numbers.
    Library.DAL.SystemSetting.saveJob(chkDefaultNextDay.Checked, cboFindMethod.SelectedIndex, cboSearchFindMethod.SelectedIndex)

    mIsDirty = False
  End Sub

  Private Sub LoadSystemSettings(ByVal info As Library.DAL.SystemSetting)

    Try
      chkDefaultNextDay.Checked = info.DefaultNextDay
      cboFindMethod.SelectedIndex = info.GridFindMethod
      cboSearchFindMethod.SelectedIndex = info.SearchFindMethod

    Catch ex As Exception
      ' The error is only logged, so InitMe still marks the panel loaded with partly filled
      ' controls.
      Errors.LogError.Write("System error loading system settings.", "Loading system settings - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
    End Try
  End Sub

  Private Sub chkConnect365_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDefaultNextDay.CheckedChanged
    mIsDirty = True
  End Sub

  Private Sub cboFindMethod_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboFindMethod.SelectedIndexChanged, cboSearchFindMethod.SelectedIndexChanged
    mIsDirty = True
  End Sub
End Class
