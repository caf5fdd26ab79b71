Imports DevExpress.XtraEditors
Imports Aldatec.Library

Public Class ChangeUserPasswordForm

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub UpdatePassword(ByVal userInfo As Library.User, ByVal password As String)

        If (Not userInfo Is Nothing) Then

            'just update and close the form
            userInfo.Password = password
            Aldatec.Library.User.changePassword(userInfo.UserID, userInfo.Password)

            Close()

        End If

    End Sub

    Private Sub btnConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirm.Click

        Try

            'check new password fields first
            If (txtConfirmNewPassword.Text <> txtNewPassword.Text) Then

                XtraMessageBox.Show("Password fields do not match, please enter same password.", "Password Fields:", MessageBoxButtons.OK)

            Else

                Dim _currentUser As User = Aldatec.Library.User.GetObject(GlobalApp.UsUserID)

                If Not (_currentUser Is Nothing) Then


                    'first check if the password is encrypted or not
                    If Utils.IsEncrypted(_currentUser.Password) Then

                        'check if the provided current password matches the encrypted one
                        Dim _encryptedCurrentPassword = "!=!enc!=!" + Utils.EncryptString128Bit(txtCurrentPassword.Text.Trim())
                        If _encryptedCurrentPassword.ToUpper() = _currentUser.Password.ToUpper() Then

                            'match! so encrypted and update - only if above checks were ok
                            Dim newPassword As String = "!=!enc!=!" + Utils.EncryptString128Bit(txtNewPassword.Text.Trim())
                            UpdatePassword(_currentUser, newPassword)

                        Else

                            XtraMessageBox.Show("The current password does not match your user login.", "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.txtCurrentPassword.Focus()

                        End If

                    Else

                        'check if the provided current password matches the unencrypted one
                        If (txtCurrentPassword.Text.Trim().ToUpper() = _currentUser.Password.ToUpper()) Then

                            'match! so encrypted and update - only if above checks were ok
                            Dim newPassword As String = "!=!enc!=!" + Utils.EncryptString128Bit(txtNewPassword.Text.Trim())
                            UpdatePassword(_currentUser, newPassword)

                        Else

                            XtraMessageBox.Show("The current password does not match your user login.", "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.txtCurrentPassword.Focus()

                        End If


                    End If

                Else

                    'warn user
                    XtraMessageBox.Show("We coulnd't load the current user details.", "System error - current user details", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End If

        Catch ex As Exception

            'show message
            Aldatec.Library.Errors.LogError.Write("System error changing user details.", "Changing user pasword - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Close()

    End Sub
End Class
