''' <summary>
''' Keeps the tbCallOutMobile table, which links a property, an emergency code, a mobile number and
''' a voice file. On load, the form fills three combo boxes from lookup tables and then fills the
''' list view. Selecting a list row copies its values into the edit controls. The add, update and
''' delete buttons run SQL and then reload the list, and Button4 opens the call-out report. lblID
''' carries the selected row's ID into the update statement. m_SortingColumn remembers which header
''' currently shows the sort marker.
''' </summary>
Public Class frmCallOutMobile
    Private Sub frmCallOutMobile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rsP As New ADODB.Recordset
        Dim sSql As String
        Try
            sSql = "select nBlock,BlockDesc from BlockNo order by nBlock"
            ' "*" goes in before the query rows so that it is always at index 0, which is the
            ' index selected below.
            cboProperty.Items.Add("*")
            If ExecRS(sSql, rsP) Then
                If Not rsP.EOF Then
                    Do While Not rsP.EOF
                        ' Field 1 is BlockDesc, so the combo shows the block descriptions rather
                        ' than the nBlock numbers. The add and update buttons store that text as
                        ' sProperty.
                        cboProperty.Items.Add(rsP.Fields(1).Value)
                        rsP.MoveNext()
                    Loop
                    rsP.Close()
                End If
                rsP = Nothing
            End If
            cboProperty.SelectedIndex = 0
            ' The property combo is filled first. Each loader then clears and refills its own
            ' combo, and the list is loaded last.
            LoadMobile()
            LoadCode()
            LoadCallOutMobile()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub LoadMobile()
        Dim rs As New ADODB.Recordset
        Dim sSql As String
        Try
            cboMobile.Items.Clear()
            sSql = "select distinct sCallingNo from tbPagingGroupDetail order by sCallingNo"
            If ExecRS(sSql, rs) Then
                If Not rs.EOF Then
                    Do While Not rs.EOF
                        ' Only numeric calling numbers are offered. For example, "0412345678" is
                        ' kept and "Ext-12" is skipped.
                        If IsNumeric(rs.Fields(0).Value) Then cboMobile.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    Loop
                    rs.Close()
                End If
                rs = Nothing
            End If
            ' If no numeric number was found, the combo is empty and setting index 0 raises an
            ' exception, which the Catch below reports.
            cboMobile.SelectedIndex = 0
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub LoadCode()
        Dim rs As New ADODB.Recordset
        Dim sSql As String
        Try
            cboCode.Items.Clear()
            sSql = "select distinct code from tbEmergency order by code"
            If ExecRS(sSql, rs) Then
                If Not rs.EOF Then
                    Do While Not rs.EOF
                        cboCode.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    Loop
                    rs.Close()
                End If
                rs = Nothing
            End If
            ' An empty tbEmergency leaves cboCode empty, so this line raises an exception that the
            ' Catch reports.
            cboCode.SelectedIndex = 0
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub LoadCallOutMobile(Optional DCode As String = "")
        Dim rs As New ADODB.Recordset
        Dim sSql As String = ""
        Try
            sSql = "select * from tbCallOutMobile order by sProperty,code"
            ' The list is cleared first so that each reload replaces the rows instead of appending
            ' to them.
            lstCallOut.Items.Clear()
            If ExecRS(sSql, rs) Then
                If Not rs.EOF Then
                    ' The selection handler reads SubItems 1 to 5 as ID, property, code, mobile
                    ' and voice file. It therefore depends on the column order this fill produces
                    ' from select *.
                    PortToListViewNew(lstCallOut, rs, True, 0)
                    rs.Close()
                Else
                    lstCallOut.Items.Clear()
                End If
            End If
            rs = Nothing
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstCallOut_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCallOut.SelectedIndexChanged
        Dim i As Integer
        Try
            ' FocusedItem can be Nothing, for example while the list is being cleared and
            ' reloaded.
            If lstCallOut.FocusedItem Is Nothing Then Exit Sub
            i = lstCallOut.FocusedItem.Index
            lstCallOut.Items(i).Focused = True
            ' This hidden ID is what the update button places in its WHERE clause, so it must come
            ' from a row selection.
            lblID.Text = lstCallOut.Items(i).SubItems(1).Text
            cboProperty.Text = lstCallOut.Items(i).SubItems(2).Text
            cboCode.Text = lstCallOut.Items(i).SubItems(3).Text
            cboMobile.Text = lstCallOut.Items(i).SubItems(4).Text
            txtVoiceFile.Text = lstCallOut.Items(i).SubItems(5).Text
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Holds the header that currently carries a "&gt; " or "&lt; " prefix. It is Nothing until the
    ''' first column click.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    Private Sub lstCallOut_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstCallOut.ColumnClick
        Dim new_sorting_column As ColumnHeader
        Try
            new_sorting_column = lstCallOut.Columns(e.Column)
            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' A second click on the same column flips the order. "> " marks ascending, so
                    ' the next order is descending, and "< " flips it back to ascending.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If
                ' The old two-character prefix is removed before the marker moves, so prefixes
                ' never stack. For example, "> Code" becomes "Code" and is then marked "< Code".
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If
            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' Each click creates a new comparer that carries the column index and the chosen
            ' order, and Sort applies it straight away.
            lstCallOut.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstCallOut.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Function SqlText(ByVal sValue As String) As String
        ' Doubles single quotes so the value can sit inside a quoted SQL literal. For example,
        ' "Bay's" becomes "Bay''s".
        Return sValue.Replace("'", "''")
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim rs As New ADODB.Recordset
            Dim sSql As String
            Dim sData As String = ""

            ' Duplicates are judged on property, code and mobile together. The voice file is not
            ' part of the check, so the same three values with a different file are refused.
            If RecExist("code", "tbCallOutMobile", "sProperty='" & SqlText(Trim(cboProperty.Text)) & "' AND code='" & SqlText(cboCode.Text.Trim()) & "' AND sMobile='" & SqlText(Trim(cboMobile.Text)) & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            sSql = "Insert into tbCallOutMobile (sProperty,code,sMobile,sVoiceFile) VALUES ("
            sSql = sSql & "'" & SqlText(Trim(cboProperty.Text)) & "',"
            sSql = sSql & "'" & SqlText(cboCode.Text.Trim()) & "',"
            sSql = sSql & "'" & SqlText(Trim(cboMobile.Text)) & "','" & SqlText(txtVoiceFile.Text.Trim()) & "')"
            If Not ExecQuery(sSql, sData) Then
                ' On failure the whole SQL statement is shown, which lets the rejected values be
                ' read back.
                DisplayMessage(Me.Name & " Add : " & sSql, "Err")
                Exit Sub
            End If
            DisplayMessage(" Callout Mobile added :" & Trim(cboMobile.Text) & "-" & txtVoiceFile.Text.Trim(), "")
            ' The list is reloaded so the new row appears with its database-assigned ID.
            LoadCallOutMobile()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim rs As New ADODB.Recordset
            Dim sSql As String
            Dim sData As String = ""

            ' There is no duplicate check here, unlike the add button. The N prefix marks the
            ' property value as a Unicode literal.
            sSql = "Update tbCallOutMobile Set sProperty = N'" & SqlText(Trim(cboProperty.Text)) & "',"
            sSql = sSql & "code = '" & SqlText(cboCode.Text.Trim()) & "',sMobile='" & SqlText(cboMobile.Text) & "',sVoiceFile='" & SqlText(txtVoiceFile.Text.Trim()) & "'"
            ' lblID.Text is placed without quotes, so it must be the numeric ID copied from a
            ' selected row.
            sSql = sSql & " where ID = " & lblID.Text

            If Not ExecQuery(sSql, sData) Then
                DisplayMessage(Me.Name & " Add : " & sSql, "Err")
                Exit Sub
            End If
            DisplayMessage(" Callout Mobile updated :" & Trim(cboMobile.Text) & "-" & txtVoiceFile.Text.Trim(), "")
            LoadCallOutMobile()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' These shared values are assigned before frmReport is created and shown. One empty
            ' string is passed as the only parameter.
            sReportName = "PrintCallOut.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("")

            ' Any report form that is already open is closed first, so the form shown next is a
            ' new instance created after the values above were set.
            Dim openForm = Application.OpenForms.OfType(Of frmReport).FirstOrDefault
            If openForm IsNot Nothing Then
                openForm.Close()
            End If

            Dim objForm As New frmReport
            objForm.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sSql As String = ""
        Dim sVal As String = ""
        Dim sData As String = ""
        Dim sItem As ListViewItem
        Dim i As Int16 = 0
        Try
            ' Builds an ID list in brackets from every selected row, where SubItems(1) is the ID.
            ' For example, IDs 4 and 9 give "(4,9)". The counter i indexes SelectedItems in the
            ' same order the loop visits them.
            For Each sItem In lstCallOut.SelectedItems
                If i = 0 Then
                    sVal = "(" & lstCallOut.SelectedItems(i).SubItems(1).Text
                Else
                    sVal = sVal & "," & lstCallOut.SelectedItems(i).SubItems(1).Text
                End If
                i += 1
            Next
            sVal = sVal & ")"
            sSql = "delete from tbCallOutMobile where ID in " & sVal
            If Not ExecQuery(sSql, sData) Then
                ' On failure this shows sData, which was handed to ExecQuery, instead of the SQL
                ' text.
                DisplayMessage("tbCallOutMobile Delete function : " & sData, "Err")
                Exit Sub
            End If
            ' The message includes the full delete statement, so it records which IDs were
            ' removed.
            DisplayMessage("tbCallOutMobile Deleted " & sSql, "")
            LoadCallOutMobile()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
End Class
