''' <summary>
''' Lost-and-found items in tbLostAndFound: record, list, update, delete, and print the chosen item
''' through frmReport (LostAndFound.rpt).
''' </summary>
Public Class frmLostAndFound
    ''' <summary>
    ''' The list is filled once when the form opens, and each add, update and delete below refills
    ''' it through ReloadItem.
    ''' </summary>
    Private Sub frmLostAndFound_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReloadItem()
    End Sub

    ''' <summary>
    ''' Rebuilds lstItem from scratch, so rows removed elsewhere disappear and no row is listed
    ''' twice. Rows come newest date first. Two items found on the same day with IDs 8 and 12 list
    ''' as 12 then 8, and both sit above any item from an earlier day.
    ''' </summary>
    Private Sub ReloadItem()
        Dim rs As New ADODB.Recordset
        Try
            lstItem.Items.Clear()
            ' Fields line up with the columns after Idx: ID, Date Found, Location, Description,
            ' Found By, Remarks.
            If ExecRS("select ID, dtFound, sLocation, sDescription, sFoundBy, sRemarks from tbLostAndFound order by dtFound desc, ID desc", rs) Then
                PortToListViewNew(lstItem, rs, True, 0)
                ' When ExecRS fails, the list stays empty because it was cleared above.
                rs.Close()
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstItem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstItem.SelectedIndexChanged
        Try
            ' The event also fires when the selection is cleared, giving a count of 0, and that
            ' case leaves the edit fields unchanged.
            If lstItem.SelectedItems.Count = 0 Then Exit Sub
            ' With several rows selected, only the first selected row fills the fields.
            With lstItem.SelectedItems(0)
                lblID.Text = .SubItems(1).Text
                ' CDate turns the date text back into a date. Text it cannot parse throws, and the
                ' Catch reports it before the remaining fields are set.
                DTFound.Value = CDate(.SubItems(2).Text)
                txtLocation.Text = .SubItems(3).Text
                txtDescription.Text = .SubItems(4).Text
                txtFoundBy.Text = .SubItems(5).Text
                txtRemarks.Text = .SubItems(6).Text
            End With
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>The date found, location, description, finder and remarks, in column order.</summary>
    Private Function InputValues() As Object()
        ' The order must match the placeholders: the insert takes these five values, and the
        ' update takes them followed by the ID. Text is trimmed, so " Lobby " is stored as
        ' "Lobby".
        Return {DTFound.Value, Trim(txtLocation.Text), Trim(txtDescription.Text), Trim(txtFoundBy.Text), Trim(txtRemarks.Text)}
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sSQL As String
        Try
            sSQL = "insert into tbLostAndFound (dtFound, sLocation, sDescription, sFoundBy, sRemarks) VALUES (?, ?, ?, ?, ?)"
            ' A Nothing result from ExecCmd is treated as failure. The failure is reported, but
            ' the confirmation and reload below still run.
            If ExecCmd(sSQL, InputValues()) Is Nothing Then
                DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
            End If
            DisplayMessage("Lost and found added: " & Trim(txtDescription.Text), "")
            ReloadItem()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sSQL As String
        Try
            ' lblID holds the key of the last item picked. Until one is picked it reads "ID", so
            ' CLng throws and the Catch reports it with nothing written.
            sSQL = "update tbLostAndFound set dtFound = ?, sLocation = ?, sDescription = ?, sFoundBy = ?, sRemarks = ? where ID = ?"
            ' Append puts the ID sixth, lining it up with the last placeholder in "where ID = ?".
            ' For ID 42 the parameters are the five inputs followed by 42.
            If ExecCmd(sSQL, InputValues().Append(CLng(lblID.Text)).ToArray()) Is Nothing Then
                DisplayMessage(Me.Name & " Update : " & sSQL, "Err")
            End If
            DisplayMessage("Lost and found updated: " & lblID.Text, "")
            ReloadItem()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sSQL As String
        Dim ids() As Object
        Try
            If lstItem.SelectedItems.Count = 0 Then Exit Sub
            ' Each selected row's ID is converted with CLng before any SQL runs, so a non-numeric
            ' ID ends the delete in the Catch.
            ids = lstItem.SelectedItems.Cast(Of ListViewItem).Select(Function(i) CObj(CLng(i.SubItems(1).Text))).ToArray()
            ' One placeholder is built per ID. Selected IDs 3, 7 and 9 give "in (?,?,?)", with ids
            ' passed in that same order.
            sSQL = "delete from tbLostAndFound where ID in (" & String.Join(",", ids.Select(Function(i) "?")) & ")"
            If ExecCmd(sSQL, ids) Is Nothing Then
                DisplayMessage(Me.Name & " Delete : " & sSQL, "Err")
            End If
            ' The logged text shows the placeholders, not the ID values.
            DisplayMessage("Lost and found deleted " & sSQL, "")
            ReloadItem()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim oForm As frmReport
        Try
            If lstItem.SelectedItems.Count = 0 Then Exit Sub
            ' frmReport reads these through Common: the selection formula and title, and the
            ' chosen item's ID, date, location, description, finder and remarks as report fields
            ' 1 to 6.
            sReportName = "LostAndFound.rpt"
            GetParameters = New List(Of String)
            ' Only the first selected item is printed. Its ID forms the selection formula, so ID
            ' 15 gives "{tbLostAndFound.ID} = 15".
            GetParameters.Add("{tbLostAndFound.ID} = " & lstItem.SelectedItems(0).SubItems(1).Text)
            GetParameters.Add("Lost And Found")
            GetJobParameters = New List(Of String)
            For i As Integer = 1 To 6
                GetJobParameters.Add(lstItem.SelectedItems(0).SubItems(i).Text)
            Next
            ' The shared values are all set before any report form exists. An open report form is
            ' closed, and a new one is created only after that.
            oForm = Application.OpenForms.OfType(Of frmReport).FirstOrDefault
            If oForm IsNot Nothing Then oForm.Close()
            Dim frm As New frmReport
            frm.Show()
            DisplayMessage("Lost and found printed", "")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
End Class
