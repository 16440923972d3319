''' <summary>
''' Lets the user pick a room row and copy its details into frmNewJob. Another form fills the list
''' by passing a recordset to ReloadMessage. Loading the form retitles columns 1–9 for the current
''' language. Double-clicking a row copies those same nine columns, by position, into frmNewJob's
''' fields and then closes this form. Any error is shown in a message tagged with the class and
''' method name.
''' </summary>
Public Class frmRoomList

    Private Sub ListView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseDoubleClick
        Dim i As Integer
        ' The row index comes from the focused item, which the double-click has just set.
        i = ListView1.FocusedItem.Index
        Try
            ListView1.Items(i).Focused = True
            ' Column 1 holds a numeric position in cboProperty, not a name. For example, " 2 "
            ' trims to "2" and selects the third entry. Text that is not a number fails CInt and
            ' jumps to the Catch, so no later fields are copied and the form stays open.
            frmNewJob.cboProperty.SelectedIndex = CInt(ListView1.Items(i).SubItems(1).Text.Trim)
            frmNewJob.txtRoomNo.Text = ListView1.Items(i).SubItems(2).Text.Trim
            frmNewJob.txtExtNo.Text = ListView1.Items(i).SubItems(3).Text.Trim
            frmNewJob.txtCustID.Text = ListView1.Items(i).SubItems(4).Text.Trim
            frmNewJob.txtCustName.Text = ListView1.Items(i).SubItems(5).Text.Trim
            frmNewJob.txtCIDate.Text = ListView1.Items(i).SubItems(6).Text.Trim
            frmNewJob.txtCODate.Text = ListView1.Items(i).SubItems(7).Text.Trim
            frmNewJob.txtVIP.Text = ListView1.Items(i).SubItems(8).Text.Trim
            frmNewJob.txtLang.Text = ListView1.Items(i).SubItems(9).Text.Trim

            ' The form closes only once every field has been copied without error.
            Me.Close()
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub ApplyLanguage()
        Try
            ' For any other language the designer's headers stay as they are, and column 0 is
            ' never retitled.
            If Common.iLanguage = language.Chinese Then
                Me.Text = "房间列表"
                ListView1.Columns(1).Text = "物业"
                ListView1.Columns(2).Text = "房间号码"
                ListView1.Columns(3).Text = "分机号码"
                ListView1.Columns(4).Text = "客人号码"
                ListView1.Columns(5).Text = "客人名称"
                ListView1.Columns(6).Text = "入住时间"
                ListView1.Columns(7).Text = "预计退房"
                ListView1.Columns(8).Text = "VIP"
                ListView1.Columns(9).Text = "语言"

            ElseIf Common.iLanguage = language.ChineseTraditional Then
                Me.Text = "房間清單"
                ListView1.Columns(1).Text = "物業"
                ListView1.Columns(2).Text = "房間號碼"
                ListView1.Columns(3).Text = "分機號碼"
                ListView1.Columns(4).Text = "住客號碼"
                ListView1.Columns(5).Text = "住客名稱"
                ListView1.Columns(6).Text = "入住時間"
                ListView1.Columns(7).Text = "預計退房"
                ListView1.Columns(8).Text = "VIP"
                ListView1.Columns(9).Text = "語言"
            End If

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


    Private Sub frmRoomList_Load(sender As Object, e As EventArgs) Handles Me.Load
        ApplyLanguage()
    End Sub

    Public Sub ReloadMessage(ByVal rs As ADODB.Recordset)

        Try
            ' The list is cleared first, so a recordset with no rows leaves it empty.
            ListView1.Items.Clear()

            If Not rs.EOF Then
                Common.PortToListViewNew(ListView1, rs, True, 0)
                ' The recordset is closed only when it had rows; an empty one is left open.
                rs.Close()
            Else
                ListView1.Items.Clear()
            End If

            ' This clears only the local ByVal copy; the caller's variable still refers to the
            ' recordset.
            rs = Nothing

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
End Class
