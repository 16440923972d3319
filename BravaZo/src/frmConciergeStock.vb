' Handles a form for recording concierge stock movements and showing them as a list. On load it
' fills the job-code, room and direction pickers, then lists stock rows whose Time falls within
' the two date pickers. Saving inserts one tbConciergeStock row and adjusts CurrentStock on the
' matching tbConcierge item, then reloads the list. Clicking a list column header sorts by that
' column and marks the header with the sort direction.
Imports System.Windows.Forms
Public Class frmConciergeStock
    Private Sub frmConciergeStock_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ss As String
            Dim rs As New ADODB.Recordset

            cboJobCode.Items.Clear()
            ss = "select Description,sJobCode from tbConciergeJobCode where Language='eng' ORDER BY Description"
            If ExecRS(ss, rs) Then
                While Not rs.EOF
                    ' Each entry joins description and code as "Description~~sJobCode", so users
                    ' see and type descriptions while Button1_Click takes the code from the text
                    ' after "~~".
                    cboJobCode.Items.Add(rs.Fields(0).Value.trim & "~~" & rs.Fields(1).Value.trim)
                    rs.MoveNext()
                End While
                rs = Nothing
            End If
            ' If no job codes come back, index 0 does not exist and the exception goes to the
            ' Catch, so the room and direction lists are not filled.
            cboJobCode.SelectedIndex = 0
            cboJobCode.DropDownStyle = ComboBoxStyle.DropDown
            cboJobCode.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            cboJobCode.AutoCompleteSource = AutoCompleteSource.ListItems
            
            cboRoomNo.Items.Clear()
            ' The "--" placeholder keeps index 0 valid even when the Room query returns no rows.
            cboRoomNo.Items.Add("--")
            ss = "select RoomNo from Room where GroupID<>'CommonArea' ORDER BY RoomNo"
            If ExecRS(ss, rs) Then
                While Not rs.EOF
                    cboRoomNo.Items.Add(rs.Fields(0).Value.trim)
                    rs.MoveNext()
                End While
                rs = Nothing
            End If
            cboJobCode.SelectedIndex = 0
            cboRoomNo.DropDownStyle = ComboBoxStyle.DropDown
            cboRoomNo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            cboRoomNo.AutoCompleteSource = AutoCompleteSource.ListItems
            cboRoomNo.SelectedIndex = 0

            cboDir.Items.Clear()
            ' These exact texts become the stored Direction and decide the sign of the
            ' CurrentStock update when saving.
            cboDir.Items.Add("Stock In")
            cboDir.Items.Add("Stock Out")
            cboDir.SelectedIndex = 0

            ReloadJob()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' With no key it lists stock rows within the date range; with a key it instead lists
    ''' tbConcierge items whose JobDetail contains the key, with quotes doubled for SQL.
    ''' </summary>
    Private Sub ReloadJob(Optional key As String = "")
        Dim ss As String
        Dim rs As New ADODB.Recordset
        Try
            Me.Cursor = Cursors.WaitCursor

            lstJob.Items.Clear()
            ' The range runs from the start day's midnight to the end day's last millisecond, so
            ' equal pickers cover that whole single day.
            If key = "" Then ss = "select tbConciergeStock.id,Time,sRoomNo,Itemcode,Description,Quantity,UnitPrice,TotalPRice,Direction,sUserID," & _
                                  "sRemark from tbConciergeStock LEFT OUTER JOIN tbConciergeJobCode ON tbConciergeStock.itemcode=tbConciergeJobCode.sJobCode where Language='eng' AND Time between '" & _
                                  DTStartDate.Value.ToString("yyyy-MM-dd 00:00:00.000") & "' AND '" & _
                                  DTEndDate.Value.ToString("yyyy-MM-dd 23:59:59.999") & "' ORDER BY Time" _
            Else _
            ss = "select * from tbConcierge where JobDetail  Like N'%" & Replace(key, "'", "''") & "%' ORDER BY ConciergeGroup,category,sJobCode"
            If ExecRS(ss, rs) Then
                If Not rs.EOF Then

                    PortToListViewNew(lstJob, rs, True, 0)
                    rs.Close()
                Else
                    lstJob.Items.Clear()
                End If
                rs = Nothing
                ' The cursor is reset before the early exit because the final reset below is
                ' skipped on this path.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstJob_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJob.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Only the column held here carries a two-character "&gt; " or "&lt; " prefix, which the click
    ''' handler strips before marking a new column.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader

    Private Sub lstJob_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lstJob.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader =
            lstJob.Columns(e.Column)
            Dim sort_order As System.Windows.Forms.SortOrder
            ' Clicking the same column flips the order: "Time" first becomes "> Time" ascending,
            ' the next click sees "> " and gives "< Time" descending, then ascending again.
            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = System.Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = System.Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If
                ' The old prefix is removed before the new column is marked, so headers never
                ' build up several prefixes.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If
            m_SortingColumn = new_sorting_column
            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            lstJob.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)
            lstJob.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            Dim rs As New ADODB.Recordset

            Dim ss As String
            Dim rr As String = ""

            ' Both fields must be non-blank and numeric before conversion, so the CDec calls below
            ' do not fail on typed text.
            If String.IsNullOrWhiteSpace(txtQty.Text) Or Not IsNumeric(txtQty.Text) Then
                MsgBox("Please ensure that the Quantuty is a numeric code !!")
                txtQty.Focus()
                Exit Sub
            End If
            If String.IsNullOrWhiteSpace(txtUnitPrice.Text) Or Not IsNumeric(txtUnitPrice.Text) Then
                MsgBox("Please ensure that the Unit Charge is a numeric code !!")
                txtUnitPrice.Focus()
                Exit Sub
            End If
            Dim nQty As Decimal = CDec(Trim(txtQty.Text))
            Dim nUnitPrice As Decimal = CDec(Trim(txtUnitPrice.Text))

            ss = "insert into tbConciergeStock " & _
                "(sRoomNo,Itemcode,Quantity,UnitPrice,TotalPrice,Direction,sUserId,sRemark) VALUES ("
            ss &= "'" & Replace(Trim(cboRoomNo.Text), "'", "''") & "',"
            ss &= "'" & Replace(After(Trim(cboJobCode.Text), "~~"), "'", "''") & "',"
            ' Invariant culture keeps "." as the decimal mark in the SQL whatever the machine
            ' locale is.
            ss &= nQty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            ss &= nUnitPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            ' TotalPrice is computed here rather than entered, for example quantity 3 at unit
            ' price 2.5 stores 7.5.
            ss &= (nUnitPrice * nQty).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            ss &= "'" & Replace(Trim(cboDir.Text), "'", "''") & "','" & g_UserID & "',"
            ' The N prefix keeps non-Latin characters in the remark as a Unicode literal.
            ss &= "N'" & Replace(Trim(txtRemark.Text), "'", "''") & "')"
            If Not ExecQuery(ss, rr) Then DisplayMessage(Me.Name & " Add : " & ss, "Err")
            DisplayMessage("tbConciergeStock Added for: " & Trim(After(Trim(cboJobCode.Text), "~~")) & "-" & Trim(txtQty.Text) & "," & Trim(cboDir.Text), "")
            ' Uses the same item code as the insert above, so the stock update hits the item just
            ' recorded. A "Stock Out" takes the quantity off, as frmNewJob does for issued items.
            ss = "Update tbConcierge set " & _
                "CurrentStock = CurrentStock " & If(Trim(cboDir.Text) = "Stock Out", "- ", "+ ") & nQty.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where sJobCode='" & Replace(After(Trim(cboJobCode.Text), "~~"), "'", "''") & "'"
            ' The sign is chosen from the direction text, so for quantity 4 "Stock Out" gives
            ' "CurrentStock = CurrentStock - 4" and any other direction adds 4.
            If Not ExecQuery(ss, rr) Then DisplayMessage(Me.Name & " Add : " & ss, "Err")
            DisplayMessage("tbConcierge Update for: " & Trim(After(Trim(cboJobCode.Text), "~~")) & "-" & Trim(txtQty.Text) & "," & Trim(cboDir.Text), "")

            ' Reloading with no key reruns the date-range query, so the listing reflects the stock
            ' row just written whenever it falls in range.
            ReloadJob()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The date pickers do not trigger a reload by themselves, so this button applies a changed
        ' date range.
        ReloadJob()
    End Sub
End Class
