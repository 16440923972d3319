''' <summary>
''' Maintains the rows of the tbEmergency table through a list view and an edit panel. Load fills
''' the property and pager combo boxes from the database and then fills the list, and selecting a
''' row copies its columns into the edit controls. The Add, Update and Delete buttons build SQL from
''' those controls, run it through Common.ExecQuery and then reload the list. Clicking a column
''' header sorts the list in place and marks that header with a direction prefix, while Print opens
''' a report form after setting shared report variables. Every method catches its own errors and
''' shows them through Common.DisplayMessage with the class and method name.
''' </summary>
Public Class frmAdhocSpeedDial
    ''' <summary>
    ''' Header of the column the list is currently sorted by, or Nothing before the first header
    ''' click; its Text carries a two-character prefix, "&gt; " or "&lt; ", which ColumnClick
    ''' removes with Substring(2) before it marks another header.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Captions change only for the Chinese and ChineseTraditional settings; for any other language
    ''' the designer captions stay. Columns 0 and 1 keep their text.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "特设快捷键"
                GroupBox1.Text = "明细"
                Label1.Text = "代码"
                Label2.Text = "物业"
                Label3.Text = "分页"
                Label4.Text = "消息"
                ' Column indexes 2 to 5 hold code, message, property and pager, the same order the
                ' selection handler reads from SubItems.
                lstAdhoc.Columns(2).Text = "代码"
                lstAdhoc.Columns(3).Text = "消息"
                lstAdhoc.Columns(4).Text = "物业"
                lstAdhoc.Columns(5).Text = "分页"
                cmdAdd.Text = "添加"
                cmdDelete.Text = "删除"
                cmdUpdate.Text = "更新"
                cmdPrint.Text = "打印"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "特設快捷鍵"
                GroupBox1.Text = "詳細資料"
                Label1.Text = "編號"
                Label2.Text = "物業"
                Label3.Text = "分頁"
                Label4.Text = "訊息"
                lstAdhoc.Columns(2).Text = "編號"
                lstAdhoc.Columns(3).Text = "訊息"
                lstAdhoc.Columns(4).Text = "物業"
                lstAdhoc.Columns(5).Text = "分頁"
                cmdAdd.Text = "新增"
                cmdDelete.Text = "刪除"
                cmdUpdate.Text = "更新"
                cmdPrint.Text = "列印"
            End If

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Language is applied first, then both combo boxes are filled, then the list is loaded, so the
    ''' captions and choices are in place before any row is shown.
    ''' </summary>
    Private Sub frmAdhocSpeedDial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sSQL As String
        Dim adoTemp As New ADODB.Recordset
        Try
            ApplyLanguage()
            sSQL = "select nBlock,BlockDesc from BlockNo order by nBlock"
            ' The "*" entry is added before the query runs, so it stays at index 0 even if the
            ' query fails or returns no rows, and SelectedIndex = 0 below always selects it.
            cboProperty.Items.Add("*")
            If Common.ExecRS(sSQL, adoTemp) Then
                If adoTemp.EOF = False Then
                    Do While adoTemp.EOF = False
                        ' Only the BlockDesc field is listed, in nBlock order; nBlock itself is
                        ' not kept.
                        Me.cboProperty.Items.Add(adoTemp.Fields(1).Value)
                        adoTemp.MoveNext()
                    Loop
                End If
                adoTemp.Close()
                adoTemp = Nothing
            End If
            cboProperty.SelectedIndex = 0
            ReloadAdhoc()
            LoadPager(cboPager)
            ' If tbPagingGroupDetail has no group names, selecting index 0 raises an exception,
            ' and the Catch below reports it.
            cboPager.SelectedIndex = 0
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        Finally
            ' This only closes the recordset when it is still open, for example after an exception
            ' inside the read loop; on the normal path adoTemp was already set to Nothing.
            If adoTemp IsNot Nothing AndAlso adoTemp.State = ADODB.ObjectStateEnum.adStateOpen Then adoTemp.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The parameter has no declared type, so the Items calls are late bound. The list is cleared
    ''' first so repeated calls do not duplicate entries, and it is then filled with distinct group
    ''' names in sorted order.
    ''' </summary>
    Private Sub LoadPager(ByVal cbo)
        Dim sSQL As String
        Dim adotemp As New ADODB.Recordset
        Try
            cbo.items.Clear()
            sSQL = "select distinct sGroupName from tbPagingGroupDetail order by sGroupName"
            If Common.ExecRS(sSQL, adotemp) Then
                If adotemp.EOF = False Then
                    Do While adotemp.EOF = False
                        cbo.items.add(adotemp.Fields(0).Value)
                        adotemp.MoveNext()
                    Loop
                    adotemp.Close()
                End If
                adotemp = Nothing
            End If
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Refills the list with every row of tbEmergency. The other handlers read SubItems(1) as the
    ''' row id and SubItems 2 to 5 as code, message, property and pager, so the list layout must
    ''' keep that order.
    ''' </summary>
    Public Sub ReloadAdhoc(Optional DCode As String = "")
        Dim adoTemp As New ADODB.Recordset
        Dim Sql As String = ""
        Try
            lstAdhoc.Items.Clear()
            Sql = "select * from tbEmergency"
            If Common.ExecRS(Sql, adoTemp) Then
                If (adoTemp.EOF = False) Then
                    Common.PortToListViewNew(lstAdhoc, adoTemp, True, 0)
                Else
                    lstAdhoc.Items.Clear()
                End If
                adoTemp = Nothing
            End If
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstAdhoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAdhoc.SelectedIndexChanged
        Try
            Dim i As Integer
            ' The event also fires when the selection is cleared, and in that case there is no
            ' focused item to copy.
            If lstAdhoc.FocusedItem Is Nothing Then Exit Sub
            i = lstAdhoc.FocusedItem.Index
            lstAdhoc.Items(i).Focused = True
            ' The id goes into lblID because cmdUpdate_Click uses it in its WHERE clause.
            lblID.Text = lstAdhoc.Items(i).SubItems(1).Text
            txtCode.Text = lstAdhoc.Items(i).SubItems(2).Text
            txtMessage.Text = lstAdhoc.Items(i).SubItems(3).Text
            cboProperty.Text = lstAdhoc.Items(i).SubItems(4).Text
            cboPager.Text = lstAdhoc.Items(i).SubItems(5).Text
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Repeated clicks on one header alternate the order. The first click on Code gives "&gt; Code"
    ''' and ascending, the next gives "&lt; Code" and descending, and the next gives ascending
    ''' again. A click on a different header always starts ascending.
    ''' </summary>
    Private Sub lstAdhoc_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstAdhoc.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstAdhoc.Columns(e.Column)

            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' The direction is read back from the prefix left on the header text by the
                    ' previous click.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If
                ' The old header loses its prefix in every case after the first click, so at most
                ' one header shows a marker.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If
            m_SortingColumn = new_sorting_column

            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' A new sorter is assigned on each click, and Sort reorders the items with it.
            lstAdhoc.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstAdhoc.Sort()
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The report name and a single empty parameter go into shared variables before a new frmReport
    ''' is created. Any report form already open is closed first, so only one stays open.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Cursor = Cursors.WaitCursor
            sReportName = "PrintSpeedDial.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("")
            Dim oForm As frmReport = Application.OpenForms.OfType(Of frmReport).FirstOrDefault
            If oForm IsNot Nothing Then
                oForm.Close()
            End If
            Dim frm As New frmReport
            frm.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim Sql As String
        Dim Database As String = ""
        Try
            Sql = "Insert into tbEmergency (code,sMessage,sProperty,sPageGroup) VALUES ('"
            ' Single quotes are doubled, so O'Neil is written as O''Neil. The message is an N'...'
            ' literal so that Unicode text is kept.
            Sql = Sql & Replace(Microsoft.VisualBasic.Trim(txtCode.Text), "'", "''") & "',N'" & Replace(Microsoft.VisualBasic.Trim(txtMessage.Text), "'", "''") _
                & "','" & Replace(Microsoft.VisualBasic.Trim(cboProperty.Text), "'", "''")
            Sql = Sql & "','" & Replace(Microsoft.VisualBasic.Trim(cboPager.Text), "'", "''") & "')"
            ' On failure the generated SQL is shown and the list is left unchanged.
            If Common.ExecQuery(Sql, Database) = False Then
                Common.DisplayMessage(Me.Name & " Add : " & Sql, "Err")
                Exit Sub
            End If
            ' The list is reloaded only after a successful insert.
            Common.DisplayMessage("Adhoc Speed Dial added for " & Microsoft.VisualBasic.Trim(txtCode.Text) & "-" & Replace(Microsoft.VisualBasic.Trim(txtMessage.Text), "'", "''"), "")
            ReloadAdhoc()
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim Sql As String
        Dim Database As String = ""
        Try
            ' Unlike the insert, property and pager are also written as N'...' literals here.
            Sql = "Update tbEmergency Set code = '" & Replace(Microsoft.VisualBasic.Trim(txtCode.Text), "'", "''") & "', sMessage = N'" & Replace(Microsoft.VisualBasic.Trim(txtMessage.Text), "'", "''") & "',sProperty = N'" & Replace(Microsoft.VisualBasic.Trim(cboProperty.Text), "'", "''") & "',sPageGroup = N'" & Replace(Microsoft.VisualBasic.Trim(cboPager.Text), "'", "''")
            ' The id is appended without quotes, so lblID must hold the numeric id copied from the
            ' last selected row.
            Sql = Sql & "' Where id = " & lblID.Text
            If Common.ExecQuery(Sql, Database) = False Then
                Common.DisplayMessage(Me.Name & " Add : " & Sql, "Err")
                Exit Sub
            End If
            Common.DisplayMessage("Adhoc Speed Dial updated for " & Microsoft.VisualBasic.Trim(txtCode.Text) & "-" & Replace(Microsoft.VisualBasic.Trim(txtMessage.Text), "'", "''"), "")
            ReloadAdhoc()
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim SQL As String = ""
        Dim sData As String = ""
        Dim Database As String = ""
        Dim counter As Int16 = 0
        Try
            ' The loop only counts. Each id is read through SelectedItems(counter), which follows
            ' the same order as the For Each, so three selected rows with ids 3, 7 and 12 give
            ' "(3,7,12)".
            For Each item As ListViewItem In lstAdhoc.SelectedItems
                If counter = 0 Then
                    sData = "(" & lstAdhoc.SelectedItems(counter).SubItems(1).Text
                Else
                    sData = sData & "," & lstAdhoc.SelectedItems(counter).SubItems(1).Text
                End If
                counter = counter + 1
            Next
            ' With nothing selected, no SQL is built or run.
            If counter = 0 Then Exit Sub
            sData = sData + ")"
            SQL = "delete from tbEmergency where id in " & sData
            If Common.ExecQuery(SQL, Database) = False Then
                Common.DisplayMessage("AdhocSpeedDial Delete function : " & Database, "")
                Exit Sub
            End If
            ' The success message shows the full DELETE statement that was executed.
            Common.DisplayMessage("AdhocSpeedDial Delete " & SQL, "")
            ReloadAdhoc()
            ' Only the code and message boxes are cleared; lblID and both combo boxes keep their
            ' last values.
            txtCode.Text = ""
            txtMessage.Text = ""
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

End Class
