''' <summary>
''' Lets the user pick a row from tbDMCode and sends its department and item text back to frmDM. On
''' load it sets the captions for the current language and fills lstJob with the rows for the
''' service code chosen in frmDM.cboCaseGroup, where "*" selects all codes. Pressing Enter in the
''' search box or clicking the button runs the query again with an Items substring filter. Clicking
''' a column header sorts the list and adds a direction marker to that header. Double-clicking a row
''' writes it into frmDM.txtCaseDepartment and closes the form.
''' </summary>
Public Class frmDMTemplate

    ''' <summary>
    ''' Holds the header that currently has the "&gt; " or "&lt; " marker; it stays Nothing until
    ''' the first column click.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader


    Private Sub ApplyLanguage()
        Try
            ' Only Chinese and Traditional Chinese replace the designer captions, and any other
            ' language keeps them. Columns 2 to 4 are renamed, so lstJob needs at least five
            ' columns.
            If iLanguage = language.Chinese Then
                Me.Text = "DM代码搜索"
                GroupBox1.Text = "搜索"
                GroupBox2.Text = "明细"
                Label1.Text = "关键字"
                Button1.Text = "查找"
                lstJob.Columns(2).Text = "代码"
                lstJob.Columns(3).Text = "部门"
                lstJob.Columns(4).Text = "项目"

            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "DM編號搜尋"
                GroupBox1.Text = "搜尋"
                GroupBox2.Text = "詳細資料"
                Label1.Text = "關鍵字"
                Button1.Text = "尋找"
                lstJob.Columns(2).Text = "編號"
                lstJob.Columns(3).Text = "部門"
                lstJob.Columns(4).Text = "項目"

            End If

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub
    Private Sub frmDMTemplate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApplyLanguage()
        ReloadMessage("")
    End Sub
    Private Sub ReloadFilterMessage(Optional key As String = "")
        Dim rs As New ADODB.Recordset
        Dim sSQL As String
        Try
            lstJob.Items.Clear()
            ' If the box is empty, the query returns every row and does not apply the service-code
            ' condition.
            If txtSearch.Text <> "" Then
                If frmDM.cboCaseGroup.Text = "*" Then
                    ' Single quotes are doubled so the text stays inside the N'' literal, so
                    ' O'Neil becomes O''Neil and still matches Items that contain O'Neil.
                    sSQL = "select * from tbDMCode where Items Like N'%" & Replace(Trim(txtSearch.Text), "'", "''") & "%' ORDER BY dept,items"
                Else
                    sSQL = "select * from tbDMCode where Items Like N'%" & Replace(Trim(txtSearch.Text), "'", "''") & "%' AND ServiceCode='" & Replace(Trim(frmDM.cboCaseGroup.Text), "'", "''") & "' ORDER BY dept,items"
                End If

            Else
                sSQL = "select * from tbDMCode ORDER BY dept,items"
            End If

            ' If ExecRS returns False, the list stays empty because it was cleared above, and no
            ' message is shown here.
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then

                    PortToListViewNew(lstJob, rs, True, 0)
                    rs.Close()
                Else
                    lstJob.Items.Clear()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try

    End Sub
    Private Sub ReloadMessage(Optional key As String = "")
        Dim rs As New ADODB.Recordset
        Dim sSQL As String
        Try
            lstJob.Items.Clear()
            ' Reads frmDM's combo directly, so that form's controls must exist when this form
            ' loads.
            If frmDM.cboCaseGroup.Text = "*" Then
                sSQL = "select * from tbDMCode ORDER BY dept,items"
            Else
                sSQL = "select * from tbDMCode where ServiceCode='" & Replace(frmDM.cboCaseGroup.Text, "'", "''") & "' ORDER BY dept,items"
            End If


            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then

                    PortToListViewNew(lstJob, rs, True, 0)
                    rs.Close()
                Else
                    lstJob.Items.Clear()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try

    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ReloadFilterMessage(txtSearch.Text.Trim)
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ReloadFilterMessage(txtSearch.Text.Trim)
    End Sub

    Private Sub lstJob_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstJob.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstJob.Columns(e.Column)
            Dim sort_order As System.Windows.Forms.SortOrder
            ' Clicking the same column again when its header starts with "> " switches to
            ' descending. Every other click sorts ascending, including the first click, a click on
            ' a different column, or a click on a column marked "< ". For example, Code, then
            ' Code, then Code gives "> Code", then "< Code", then "> Code".
            If m_SortingColumn Is Nothing Then

                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If

                ' Removes the two-character marker from the previous header before another is
                ' added, so markers never stack. This relies on every stored header having
                ' received a prefix below.
                m_SortingColumn.Text =
                  m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column

            If sort_order = SortOrder.Ascending Then

                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else

                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' The comparer takes the column index and the order, and Sort applies it at once.
            lstJob.ListViewItemSorter =
              New ListViewComparer(e.Column, sort_order)
            lstJob.Sort()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try

    End Sub

    Private Sub lstJob_DoubleClick(sender As Object, e As EventArgs) Handles lstJob.DoubleClick
        Try
            Dim iIdx As Integer
            ' FocusedItem is Nothing when no item has focus, and the resulting error is caught and
            ' shown below.
            iIdx = lstJob.FocusedItem.Index
            lstJob.Items(iIdx).Focused = True
            ' Joins subitems 3 and 4 (department and item) as "Dept - Item", for example "Sales -
            ' Refund".
            frmDM.txtCaseDepartment.Text = lstJob.Items(iIdx).SubItems(3).Text.Trim + " - " + lstJob.Items(iIdx).SubItems(4).Text.Trim
            Me.Close()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")

        End Try
    End Sub

End Class
