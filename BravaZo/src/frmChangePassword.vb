''' <summary>
''' Lets the signed-in user, identified by g_UserID, replace their password. The click handler first
''' calls CheckPassword to match the existing password against tbSecurityUser. It then checks that
''' the new and verify boxes are filled and identical, and only then calls ChangePassword to write
''' the new value. Both database methods build the stored form the same way: plain text when
''' iEncryptPassword is False, otherwise Crypto.Encrypt with a key made from a fixed prefix plus the
''' lower-cased user ID. The form closes after any attempt that reaches the update.
''' </summary>
Public Class frmChangePassword
    ''' <summary>
    ''' Any exception, including one thrown from the lookup in CheckPassword, is reported through
    ''' DisplayMessage with the form and method names, and the form stays open.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            'Check if the entered old password is correct
            If Not CheckPassword() Then
                MessageBox.Show("Wrong Existing Password", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            'Check if the new password is given
            If Trim(txtNewPW.Text) = "" Then
                MessageBox.Show("Please Enter New Password.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtNewPW.Focus()
                Exit Sub
            End If
            If Trim(txtVerifyPW.Text) = "" Then
                MessageBox.Show("Please Enter New Verify Password.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtVerifyPW.Focus()
                Exit Sub
            End If
            ' The comparison is exact and untrimmed, so "abc " and "abc" differ, although entries
            ' of only spaces were already rejected above.
            If txtNewPW.Text <> txtVerifyPW.Text Then
                ' Clearing both boxes makes the user retype the pair rather than edit one side.
                txtNewPW.Text = ""
                txtVerifyPW.Text = ""
                MessageBox.Show("Verify password did not match with the New password", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            'Change the password
            If ChangePassword() = True Then
                DisplayMessage("Password Changed for user:" & g_UserID, "")
                MessageBox.Show("Password changed.")
            Else
                MessageBox.Show("Password unchanged!")
            End If
            Me.Close()
        Catch ex As Exception
            DisplayMessage(Me.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Function SqlText(ByVal value As String) As String
        ' Doubles backslashes and then single quotes, so O'Brien becomes O''Brien inside the
        ' quoted SQL literal.
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Function ChangePassword() As Boolean
        Dim strSQL As String
        Dim msg As String = ""
        Try
            If iEncryptPassword = False Then
                strSQL = "update tbSecurityUser set sUserpassword='" & SqlText(txtNewPW.Text) & "' where sUserid ='" & SqlText(g_UserID) & "'"
            Else
                ' Lower-casing the ID gives the same key however the ID was typed, matching the
                ' key used in CheckPassword.
                strSQL = "update tbSecurityUser set sUserpassword='" & SqlText(Crypto.Encrypt(txtNewPW.Text, "vms123" & g_UserID.ToLower)) & "' where sUserid ='" & SqlText(g_UserID) & "'"
            End If
            ExecQuery(strSQL, msg)
            ' True means only that ExecQuery returned without throwing; msg is not read.
            ChangePassword = True
        Catch ex As Exception
            ChangePassword = False
        End Try
    End Function

    Private Function CheckPassword() As Boolean
        Dim strSQL As String
        Dim rs As New ADODB.Recordset
        Try
            If iEncryptPassword = False Then
                strSQL = "select count(*) from tbSecurityUser where suserid ='" & SqlText(g_UserID) & "' and sUserpassword = '" & SqlText(txtExistingPW.Text) & "'"
            Else
                strSQL = "select count(*) from tbSecurityUser where suserid ='" & SqlText(g_UserID) & "' and sUserpassword = '" & SqlText(Crypto.Encrypt(txtExistingPW.Text, "vms123" & g_UserID.ToLower)) & "'"
            End If

            ExecRS(strSQL, rs)
            ' The count is above zero only when a row matches both the user ID and the stored
            ' password form.
            If rs.Fields(0).Value > 0 Then
                CheckPassword = True
            Else
                CheckPassword = False
            End If
        Finally
            ' Runs even when ExecRS or the field read throws, and that exception still reaches the
            ' click handler.
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        End Try
    End Function

    Private Sub frmChangePassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
