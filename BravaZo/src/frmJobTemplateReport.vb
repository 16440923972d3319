''' <summary>
''' Lets the user search tbJobInput and pick one job. Loading sets the captions and fills lstJob
''' with every job. Pressing Enter in the search box or clicking Button1 reloads the list filtered
''' on JobDetail. Clicking a column header sorts the list, with m_SortingColumn tracking the marked
''' header. Double-clicking a row stores its code and description in sCodeSelected and
''' sServiceSelected and closes the form.
''' </summary>
Public Class frmJobTemplateReport

    ''' <summary>
    ''' Header that currently shows the "&gt; "/"&lt; " sort marker. It is Nothing until the first
    ''' column click.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' Only the Simplified and Traditional Chinese settings replace captions; any other language
    ''' keeps the designer text. Columns 1 to 4 are renamed and column 0 is left as is.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try

            If iLanguage = language.Chinese Then
                Me.Text = "任务列表"
                GroupBox1.Text = "搜索"
                GroupBox2.Text = "列表"
                Label1.Text = "关键字"
                Button1.Text = "查找"
                lstJob.Columns.Item(1).Text = "ID"
                lstJob.Columns.Item(2).Text = "群组"
                lstJob.Columns.Item(3).Text = "描述"
                lstJob.Columns.Item(4).Text = "代码"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "工作清單"
                GroupBox1.Text = "搜尋"
                GroupBox2.Text = "清單"
                Label1.Text = "關鍵字"
                Button1.Text = "尋找"
                lstJob.Columns.Item(1).Text = "ID"
                lstJob.Columns.Item(2).Text = "群組"
                lstJob.Columns.Item(3).Text = "描述"
                lstJob.Columns.Item(4).Text = "編號"
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub frmJobTemplateReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ApplyLanguage()
            ReloadJob()
            Dim toolTip1 As New ToolTip

            With toolTip1
                .ShowAlways = True
                .UseFading = True
                .IsBalloon = True
            End With

            toolTip1.SetToolTip(lstJob, "Double click the item to select")

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' key only decides between all rows and a filtered query; the filter text itself is read from
    ''' txtSearch. A key of spaces is non-empty, but it trims to "", which gives Like N'%%' and
    ''' matches any non-null JobDetail.
    ''' </summary>
    Private Sub ReloadJob(Optional key As String = "")
        Dim sql As String
        Dim rs As New ADODB.Recordset
        Try
            ' The list is cleared first, so a failed query leaves it empty rather than stale.
            lstJob.Items.Clear()
            If key = "" Then
                sql = "select * from tbJobInput ORDER BY sJobGroup,Jobdetail"
            Else
                ' The N prefix makes the pattern a Unicode literal so Chinese search text matches.
                ' Doubled quotes keep the text inside the literal.
                sql = "select * from tbJobInput where JobDetail  Like N'%" & Trim(txtSearch.Text).Replace("'", "''") & "%' ORDER BY sJobGroup,Jobdetail"
            End If

            ' The recordset is closed only when it returned rows; an empty result just leaves the
            ' list cleared.
            If ExecRS(sql, rs) Then
                If Not rs.EOF Then
                    PortToListViewNew(lstJob, rs, True, 0)
                    rs.Close()
                Else
                    lstJob.Items.Clear()
                End If
                rs = Nothing
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstJob_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstJob.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstJob.Columns(e.Column)
            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            ' The first sort on this form is always ascending.
            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = System.Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = System.Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If
                ' Removes the two-character marker from the previous header before the new one is
                ' marked.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If
            m_SortingColumn = new_sorting_column
            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' A new comparer is built for each click with the clicked column index and the chosen
            ' order.
            lstJob.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstJob.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Only the Enter key triggers a search; typing alone does not reload the list.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Return Then
            ReloadJob(txtSearch.Text)
        End If
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ReloadJob(txtSearch.Text)
    End Sub

    Private Sub lstJob_DoubleClick(sender As Object, e As EventArgs) Handles lstJob.DoubleClick
        Try
            ' With no focused item this throws; the error is shown through DisplayMessage and the
            ' form stays open.
            Dim i As Integer = lstJob.FocusedItem.Index

            ' Column 4 holds the code and column 3 the description; both go into shared variables
            ' before the form closes.
            sCodeSelected = lstJob.Items(i).SubItems(4).Text
            sServiceSelected = lstJob.Items(i).SubItems(3).Text
            Me.Close()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstJob_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJob.SelectedIndexChanged

    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

    End Sub
End Class
