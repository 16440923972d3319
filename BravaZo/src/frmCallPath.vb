''' <summary>
''' Editor of tbCallPath: the paths, the levels of the chosen path, and Add / Update / Delete.
''' tbCallPath has no key column, so a level row is found by all five of its values.
''' </summary>
Public Class frmCallPath
    Private Sub frmCallPath_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rs As New ADODB.Recordset
        Try
            ' Receivers are the pager names of tbPagingGroup, as the runner lists join them.
            cboReceiver.Items.Clear()
            If ExecRS("select sPagerNo from tbPagingGroup order by sPagerNo", rs) Then
                While Not rs.EOF
                    cboReceiver.Items.Add(rs.Fields(0).Value)
                    rs.MoveNext()
                End While
            End If
            ReloadPath("")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>Lists the paths again and chooses sPath when it is still there.</summary>
    Private Sub ReloadPath(ByVal sPath As String)
        Dim rs As New ADODB.Recordset
        Try
            lstPath.Items.Clear()
            cboPath.Items.Clear()
            lstCallPath.Items.Clear()
            If ExecRS("select distinct sPath from tbCallPath order by sPath", rs) Then
                While Not rs.EOF
                    lstPath.Items.Add(rs.Fields(0).Value)
                    cboPath.Items.Add(rs.Fields(0).Value)
                    rs.MoveNext()
                End While
            End If
            If lstPath.Items.Contains(sPath) Then lstPath.SelectedItem = sPath
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstPath_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPath.SelectedIndexChanged
        Dim rs As ADODB.Recordset
        Try
            lstCallPath.Items.Clear()
            cboPath.Text = lstPath.Text
            rs = ExecCmd("select nLevel, dtStartTime, dtEndTime, sPagerNo FROM tbCallPath where sPath=? order by nLevel,dtStartTime", lstPath.Text)
            If rs IsNot Nothing AndAlso Not rs.EOF Then
                PortToListViewNew(lstCallPath, rs, True, 0)
                rs.Close()
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstCallPath_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCallPath.SelectedIndexChanged
        Try
            If lstCallPath.SelectedItems.Count = 0 Then Exit Sub
            ' Sub-items follow the columns: 0 Idx, 1 Level, 2 Start, 3 End, 4 Receiver; the
            ' times are 'HHmmss' text.
            With lstCallPath.SelectedItems(0)
                txtLevel.Text = .SubItems(1).Text
                DTStart.Value = DTStart.Value.Date + DateTime.ParseExact(.SubItems(2).Text, "HHmmss", Nothing).TimeOfDay
                DTEnd.Value = DTEnd.Value.Date + DateTime.ParseExact(.SubItems(3).Text, "HHmmss", Nothing).TimeOfDay
                cboReceiver.Text = .SubItems(4).Text
            End With
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>Finds one level row by its five values, given in column order.</summary>
    Private Const RowWhere As String = " where sPath=? and nLevel=? and dtStartTime=? and dtEndTime=? and sPagerNo=?"

    ''' <summary>The five values of a listed level row of the chosen path.</summary>
    Private Function RowValues(ByVal item As ListViewItem) As Object()
        Return {lstPath.Text, CInt(item.SubItems(1).Text), item.SubItems(2).Text, item.SubItems(3).Text, item.SubItems(4).Text}
    End Function

    ''' <summary>The five input values, in column order.</summary>
    Private Function InputValues() As Object()
        Return {Trim(cboPath.Text), CInt(txtLevel.Text), DTStart.Value.ToString("HHmmss"), DTEnd.Value.ToString("HHmmss"), Trim(cboReceiver.Text)}
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sSQL As String
        Dim rs As ADODB.Recordset
        Try
            ' The same five values twice would make one row that Update and Delete cannot tell
            ' apart.
            rs = ExecCmd("select sPath from tbCallPath" & RowWhere, InputValues())
            If rs IsNot Nothing AndAlso Not rs.EOF Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            sSQL = "insert into tbCallPath (sPath, nLevel, dtStartTime, dtEndTime, sPagerNo) VALUES (?, ?, ?, ?, ?)"
            If ExecCmd(sSQL, InputValues()) Is Nothing Then
                DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
            End If
            DisplayMessage("CallPath Added: " & Trim(cboPath.Text) & " level " & Trim(txtLevel.Text), "")
            ReloadPath(Trim(cboPath.Text))
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sSQL As String
        Try
            ' Rewrites the chosen level row; with no row chosen SelectedItems(0) throws and the
            ' Catch reports it with nothing written.
            sSQL = "update tbCallPath set sPath=?, nLevel=?, dtStartTime=?, dtEndTime=?, sPagerNo=?" & RowWhere
            If ExecCmd(sSQL, InputValues().Concat(RowValues(lstCallPath.SelectedItems(0))).ToArray()) Is Nothing Then
                DisplayMessage(Me.Name & " Update : " & sSQL, "Err")
            End If
            DisplayMessage("CallPath updated: " & Trim(cboPath.Text) & " level " & Trim(txtLevel.Text), "")
            ReloadPath(Trim(cboPath.Text))
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sSQL As String
        Dim sPath As String = lstPath.Text
        Try
            For Each item As ListViewItem In lstCallPath.SelectedItems
                sSQL = "delete from tbCallPath" & RowWhere
                If ExecCmd(sSQL, RowValues(item)) Is Nothing Then
                    DisplayMessage(Me.Name & " Delete : " & sSQL, "Err")
                End If
                DisplayMessage("CallPath Deleted " & sSQL, "")
            Next
            ReloadPath(sPath)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
End Class
