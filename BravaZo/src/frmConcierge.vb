' Maintains three concierge tables from one form: tbConcierge job rows, tbConciergeCategory
' entries and tbConciergeJobCode descriptions per language. On load, the combos are filled from
' tbJobInput and from the language columns, and each list view is filled through
' Common.PortToListViewNew. Selecting a row copies its subitems into the edit controls and an ID
' label. The add, update and delete buttons build SQL text from those controls, run it through
' Common.ExecQuery and reload the affected list. Text values pass through SqlText before they go
' between quotes, and the charges are written with invariant culture.
Imports ADODB
Public Class frmConcierge
  ''' <summary>
  ''' Adds a tbConcierge row from the edit controls. It first checks both charges and rejects a job
  ''' code that already has a row; on success the job list is reloaded so the new row appears.
  ''' </summary>
  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    Try
      Dim rec As Recordset
      Dim sSQL As String
      rec = New Recordset
      Dim xErrMsg As String = ""
      ' Both charges must be non-blank and accepted by IsNumeric, which follows the current
      ' culture. On failure, focus moves to the offending box and nothing is written.
      If String.IsNullOrWhiteSpace(txtAptCharge.Text) Or Not IsNumeric(txtAptCharge.Text) Then
        MsgBox("Please ensure that the Apartment Charge is a numeric code !!")
        txtAptCharge.Focus()
        Exit Sub
      End If
      If String.IsNullOrWhiteSpace(txtGuestCharge.Text) Or Not IsNumeric(txtGuestCharge.Text) Then
        MsgBox("Please ensure that the Guest Charge is a numeric code !!")
        txtGuestCharge.Focus()
        Exit Sub
      End If
      ' The duplicate test matches on sJobCode alone, regardless of group or category.
      If Common.RecExist("sJobCode", "tbConcierge", "sJobCode='" & SqlText(cboJobCode.Text) & "'") Then
        MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      sSQL = "insert into tbConcierge (ConciergeGroup,category,sJobCode,AptCharge,GuestCharge,CurrentStock,ReserveStock,Availability) VALUES ("
      sSQL &= "'" & SqlText(Trim(txtGroup.Text)) & "',"
      sSQL &= "'" & SqlText(Trim(cboCategory.Text)) & "',"
      sSQL &= "'" & SqlText(Trim(cboJobCode.Text)) & "',"
      ' CDec parses in the current culture and ToString with InvariantCulture writes a '.'
      ' separator. For example, in a comma-decimal culture '12,5' parses to 12.5 and goes into the
      ' SQL as 12.5.
      sSQL &= CDec(Trim(txtAptCharge.Text)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
      ' Besides the guest charge, this appends the two stock columns as literal zeros, so each job
      ' added here starts with CurrentStock and ReserveStock at 0.
      sSQL &= CDec(Trim(txtGuestCharge.Text)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0,"
      ' The availability combo holds '0-Not Available' and '1-Available'. Common.Before is given
      ' the trimmed item and '-' to produce the stored Availability value.
      sSQL &= "'" & SqlText(Common.Before(Trim(cboAvailability.Text), "-")) & "')"
      ' On failure the whole SQL text is shown rather than xErrMsg, and the list is not reloaded.
      If Not Common.ExecQuery(sSQL, xErrMsg) Then
        Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
        Exit Sub
      End If
      Common.DisplayMessage("tbConcierge Job Added for: " & Trim(txtGroup.Text) & "-" & Trim(cboCategory.Text) & "," & Trim(cboJobCode.Text), "")
      ReloadJob()
    Catch ex As Exception
      ' Exceptions are reported with the type and method name taken by reflection, e.g.
      ' 'frmConcierge-Button1_Click :' followed by the message.
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

  End Sub
  ''' <summary>
  ''' Fills the availability, job code and language combos, then loads the category combo and all
  ''' three lists.
  ''' </summary>
  Private Sub frmConcierge_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Try
      Dim rec As Recordset
      Dim sSQL As String
      rec = New Recordset
      ' Item order matters: each item's index equals its leading digit.
      ' lstJob_SelectedIndexChanged relies on this when it sets SelectedIndex from the stored
      ' Availability.
      cboAvailability.Items.Add("0-Not Available")
      cboAvailability.Items.Add("1-Available")
      cboAvailability.SelectedIndex = 0
      cboJobCode.Items.Clear()
      sSQL = "select sJobCode from tbJobInput ORDER BY sJobCode"
      If Common.ExecRS(sSQL, rec) Then
        While Not rec.EOF
          ' Both job code combos are filled from the same tbJobInput query. cboJobCode feeds
          ' tbConcierge rows and cboJobCode2 feeds tbConciergeJobCode rows.
          cboJobCode.Items.Add(rec.Fields(0).Value.trim)
          cboJobCode2.Items.Add(rec.Fields(0).Value.trim)
          rec.MoveNext()
        End While
        rec.Close()
        ' rec is set to Nothing here and then passed again to Common.ExecRS for the next query.
        rec = Nothing
      End If
      cboLang.Items.Clear()
      ' Category languages come from tbConciergeCategory and job code languages from
      ' tbConciergeJobCode, so each combo offers only languages already stored in its own table.
      sSQL = "select distinct Language from tbConciergeCategory ORDER BY Language"
      If Common.ExecRS(sSQL, rec) Then
        While Not rec.EOF
          cboLang.Items.Add(rec.Fields(0).Value.trim)
          rec.MoveNext()
        End While
        rec.Close()
        rec = Nothing
      End If

      cboLang2.Items.Clear()
      sSQL = "select distinct Language from tbConciergeJobCode ORDER BY Language"
      If Common.ExecRS(sSQL, rec) Then
        While Not rec.EOF
          cboLang2.Items.Add(rec.Fields(0).Value.trim)
          rec.MoveNext()
        End While
        rec.Close()
        rec = Nothing
      End If

      ReloadCategoryCombo()
      ReloadJob()
      ReloadCategory()
      ReloadJobCode()
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Rebuilds cboCategory from the distinct CategoryItem values, so the category add, update and
  ''' delete buttons call it to keep the combo in step with tbConciergeCategory.
  ''' </summary>
  Private Sub ReloadCategoryCombo(Optional key As String = "")
    Dim rec As New Recordset
    Try
      ' The wait cursor is reset both on the normal path and in the Catch, so an exception does
      ' not leave it showing.
      Cursor = Cursors.WaitCursor
      Dim sSQL As String
      cboCategory.Items.Clear()
      sSQL = "select distinct CategoryItem from tbConciergeCategory ORDER BY CategoryItem"
      If Common.ExecRS(sSQL, rec) Then
        While Not rec.EOF
          cboCategory.Items.Add(rec.Fields(0).Value.trim)
          rec.MoveNext()
        End While
        rec.Close()
        rec = Nothing
      End If
      Cursor = Cursors.Default
    Catch ex As Exception
      Cursor = Cursors.Default
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Reloads lstJob from tbConcierge. An empty key lists every row; otherwise only rows whose
  ''' JobDetail contains the key are listed. Both are ordered by group, category and job code.
  ''' </summary>
  Private Sub ReloadJob(Optional key As String = "")
    Dim rec As New Recordset
    Try
      Cursor = Cursors.WaitCursor
      Dim sSQL As String
      lstJob.Items.Clear()
      If key = "" Then
        sSQL = "select * from tbConcierge ORDER BY ConciergeGroup,category,sJobCode"
      Else
        ' The key is wrapped in % on both sides inside an N'' literal, so Unicode text matches
        ' anywhere in JobDetail; e.g. key 'spa' gives Like N'%spa%'.
        sSQL = "select * from tbConcierge where JobDetail " & " Like N'%" & SqlText(key) & "%' ORDER BY ConciergeGroup,category,sJobCode"
      End If
      If Common.ExecRS(sSQL, rec) Then
        ' The list was cleared at the top, so an empty result or a failed query leaves it empty.
        ' The recordset is closed only in the non-empty branch.
        If Not rec.EOF Then
          ' The fixed subitem positions read in lstJob_SelectedIndexChanged depend on the layout
          ' PortToListViewNew builds here and on the select * column order of tbConcierge.
          Common.PortToListViewNew(lstJob, rec, True)
          rec.Close()
        Else
          lstJob.Items.Clear()
        End If
        rec = Nothing
        Cursor = Cursors.Default
      Else
        Cursor = Cursors.Default
        Exit Sub
      End If
    Catch ex As Exception
      Cursor = Cursors.Default
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Same pattern as ReloadJob for tbConciergeCategory, filtered on Description and ordered by
  ''' CategoryItem then Description.
  ''' </summary>
  Private Sub ReloadCategory(Optional key As String = "")
    Dim rec As New Recordset
    Try
      Cursor = Cursors.WaitCursor
      Dim sSQL As String
      lstCategory.Items.Clear()
      If key = "" Then
        sSQL = "select * from tbConciergeCategory ORDER BY CategoryItem,Description"
      Else
        sSQL = "select * from tbConciergeCategory where Description " & " Like N'%" & SqlText(key) & "%' ORDER BY CategoryItem,Description"
      End If
      If Common.ExecRS(sSQL, rec) Then
        If Not rec.EOF Then
          Common.PortToListViewNew(lstCategory, rec, True)
          rec.Close()
        Else
          lstCategory.Items.Clear()
        End If
        rec = Nothing
        Cursor = Cursors.Default
      Else
        Cursor = Cursors.Default
        Exit Sub
      End If
    Catch ex As Exception
      Cursor = Cursors.Default
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try

  End Sub
  ''' <summary>
  ''' Same pattern for tbConciergeJobCode. The explicit column list id, Language, sJobCode,
  ''' Description fixes the order that lstJobCode_SelectedIndexChanged reads back.
  ''' </summary>
  Private Sub ReloadJobCode(Optional key As String = "")
    Dim rec As New Recordset
    Try
      Cursor = Cursors.WaitCursor
      Dim sSQL As String
      lstJobCode.Items.Clear()
      If key = "" Then
        sSQL = "select id,Language,sJobCode,Description from tbConciergeJobCode ORDER BY sJobCode"
      Else
        sSQL = "select id,Language,sJobCode,Description from tbConciergeJobCode where Description " & " Like N'%" & SqlText(key) & "%' ORDER BY sJobCode"
      End If
      If Common.ExecRS(sSQL, rec) Then
        If Not rec.EOF Then
          Common.PortToListViewNew(lstJobCode, rec, True)
          rec.Close()
        Else
          lstJobCode.Items.Clear()
        End If
        rec = Nothing
        Cursor = Cursors.Default
      Else
        Cursor = Cursors.Default
        Exit Sub
      End If
    Catch ex As Exception
      Cursor = Cursors.Default
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try

  End Sub
  ''' <summary>
  ''' Copies the focused tbConcierge row into the edit controls, then looks up at most two job code
  ''' descriptions for the two description labels.
  ''' </summary>
  Private Sub lstJob_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJob.SelectedIndexChanged
    Try
      ' SelectedIndexChanged also fires when the selection is cleared. FocusedItem can then be
      ' Nothing, and there is nothing to show.
      If lstJob.FocusedItem Is Nothing Then Exit Sub
      ' FocusedItem is used rather than SelectedItems, so with several rows selected the fields
      ' show the row that has keyboard focus.
      Dim iRow As Integer = lstJob.FocusedItem.Index
      Dim sSQL As String
      Dim rec As Recordset
      rec = New Recordset
      Dim c As Int16 = 0
      ' Both labels are blanked first. A job code with fewer than two descriptions then leaves the
      ' unused label empty instead of keeping the previous row's text.
      lblEng.Text = ""
      lblCan.Text = ""
      lstJob.Items(iRow).Focused = True

      ' Subitems are read by fixed position: 1 is the row ID used later by the update button, 2 to
      ' 6 are group, category, job code and the two charges, and 9 is availability.
      lblID.Text = lstJob.Items(iRow).SubItems(1).Text
      txtGroup.Text = lstJob.Items(iRow).SubItems(2).Text
      cboCategory.Text = lstJob.Items(iRow).SubItems(3).Text
      cboJobCode.Text = lstJob.Items(iRow).SubItems(4).Text
      txtAptCharge.Text = lstJob.Items(iRow).SubItems(5).Text
      txtGuestCharge.Text = lstJob.Items(iRow).SubItems(6).Text
      ' The stored availability becomes the combo index, so '1' selects '1-Available'. A
      ' non-numeric value or one outside 0 to 1 throws and jumps to the Catch, leaving the fields
      ' set above already filled.
      cboAvailability.SelectedIndex = CInt(lstJob.Items(iRow).SubItems(9).Text)
      ' Descriptions are ordered by language and limited to two. The first row goes to lblEng and
      ' the second to lblCan, so which language lands in which label depends on how the Language
      ' values sort.
      sSQL = "select top 2 Description from tbConciergeJobCode where sJobCode='" & SqlText(lstJob.Items(iRow).SubItems(4).Text) & "' order by language"
      If Common.ExecRS(sSQL, rec) Then
        While Not rec.EOF
          If c = 0 Then
            lblEng.Text = rec.Fields(0).Value.Trim
          Else
            lblCan.Text = rec.Fields(0).Value.Trim
          End If
          c += 1
          rec.MoveNext()
        End While
        rec.Close()
        rec = Nothing
      End If

    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Header of the column last used for sorting. All three lists' column-click handlers share it,
  ''' so it holds whichever header was clicked last in any of them.
  ''' </summary>
  Private m_SortingColumn As ColumnHeader

  ''' <summary>
  ''' Toggles sorting on the clicked lstJob column. A first click, or a click on a different column,
  ''' sorts ascending; repeated clicks on the same column alternate.
  ''' </summary>
  Private Sub lstJob_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstJob.ColumnClick
    Try
      'create new ColumnHeader instance and assign it to current selected column
      Dim new_sorting_column As ColumnHeader = lstJob.Columns(e.Column)

      Dim sort_order As System.Windows.Forms.SortOrder
      If m_SortingColumn Is Nothing Then
        sort_order = System.Windows.Forms.SortOrder.Ascending
      Else
        If new_sorting_column.Equals(m_SortingColumn) Then
          ' The direction is read back from the header text. '> ' means the column is currently
          ' ascending, so this click switches to descending; anything else switches to ascending.
          If m_SortingColumn.Text.StartsWith("> ") Then
            sort_order = System.Windows.Forms.SortOrder.Descending
          Else
            sort_order = System.Windows.Forms.SortOrder.Ascending
          End If
        Else
          sort_order = System.Windows.Forms.SortOrder.Ascending
        End If

        ' Substring(2) removes the two-character '> ' or '< ' tag from the previous header before
        ' the new one is tagged, so tags do not pile up.
        m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
      End If
      m_SortingColumn = new_sorting_column

      If sort_order = System.Windows.Forms.SortOrder.Ascending Then
        ' Trace for a header 'Group': the first click gives '> Group' ascending. A second click
        ' sees '> ', strips to 'Group' and writes '< Group' descending. A third click sees '< '
        ' and returns to '> Group'.
        m_SortingColumn.Text = "> " & m_SortingColumn.Text
      Else
        m_SortingColumn.Text = "< " & m_SortingColumn.Text
      End If

      ' ListViewComparer receives the column index and direction. Assigning ListViewItemSorter and
      ' calling Sort reorders the rows already in the list without requerying the table.
      lstJob.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
      lstJob.Sort()
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub

  ''' <summary>
  ''' Copies the focused category row into the category controls. Subitem 1 goes to lblCatID, which
  ''' the category update button puts in its where clause.
  ''' </summary>
  Private Sub lstCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCategory.SelectedIndexChanged
    Try
      If lstCategory.FocusedItem Is Nothing Then Exit Sub
      Dim iRow As Integer = lstCategory.FocusedItem.Index
      lstCategory.Items(iRow).Focused = True
      lblCatID.Text = lstCategory.Items(iRow).SubItems(1).Text
      cboLang.Text = lstCategory.Items(iRow).SubItems(2).Text.Trim
      txtCatItem.Text = lstCategory.Items(iRow).SubItems(3).Text.Trim
      txtCatDesc.Text = lstCategory.Items(iRow).SubItems(4).Text.Trim
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Copies the focused job code row into the job code controls. Subitems 1 to 4 follow the id,
  ''' Language, sJobCode, Description order of ReloadJobCode's query.
  ''' </summary>
  Private Sub lstJobCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJobCode.SelectedIndexChanged
    Try
      If lstJobCode.FocusedItem Is Nothing Then Exit Sub
      Dim iRow As Integer = lstJobCode.FocusedItem.Index
      lstJobCode.Items(iRow).Focused = True
      lblJobID.Text = lstJobCode.Items(iRow).SubItems(1).Text
      cboLang2.Text = lstJobCode.Items(iRow).SubItems(2).Text.Trim
      cboJobCode2.Text = lstJobCode.Items(iRow).SubItems(3).Text.Trim
      txtJobDesc.Text = lstJobCode.Items(iRow).SubItems(4).Text.Trim
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Same toggle logic for lstCategory, using the shared m_SortingColumn.
  ''' </summary>
  Private Sub lstCategory_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstCategory.ColumnClick
    Try
      'create new ColumnHeader instance and assign it to current selected column
      Dim new_sorting_column As ColumnHeader = lstCategory.Columns(e.Column)

      Dim sort_order As System.Windows.Forms.SortOrder
      If m_SortingColumn Is Nothing Then
        sort_order = System.Windows.Forms.SortOrder.Ascending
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

        m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
      End If
      m_SortingColumn = new_sorting_column

      If sort_order = System.Windows.Forms.SortOrder.Ascending Then
        m_SortingColumn.Text = "> " & m_SortingColumn.Text
      Else
        m_SortingColumn.Text = "< " & m_SortingColumn.Text
      End If

      lstCategory.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
      lstCategory.Sort()
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Same toggle logic for lstJobCode, also through the shared m_SortingColumn.
  ''' </summary>
  Private Sub lstJobCode_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstJobCode.ColumnClick
    Try
      'create new ColumnHeader instance and assign it to current selected column
      Dim new_sorting_column As ColumnHeader = lstJobCode.Columns(e.Column)

      Dim sort_order As System.Windows.Forms.SortOrder
      If m_SortingColumn Is Nothing Then
        sort_order = System.Windows.Forms.SortOrder.Ascending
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

        m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
      End If
      m_SortingColumn = new_sorting_column

      If sort_order = System.Windows.Forms.SortOrder.Ascending Then
        m_SortingColumn.Text = "> " & m_SortingColumn.Text
      Else
        m_SortingColumn.Text = "< " & m_SortingColumn.Text
      End If

      lstJobCode.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
      lstJobCode.Sort()
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Updates the tbConcierge row whose ID lstJob_SelectedIndexChanged copied into lblID. It applies
  ''' the same charge checks as adding, but makes no duplicate job code check.
  ''' </summary>
  Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    Try
      Dim rec As Recordset
      Dim sSQL As String
      rec = New Recordset
      Dim xErrMsg As String = ""
      If String.IsNullOrWhiteSpace(txtAptCharge.Text) Or Not IsNumeric(txtAptCharge.Text) Then
        MsgBox("Please ensure that the Apartment Charge is a numeric code !!")
        txtAptCharge.Focus()
        Exit Sub
      End If
      If String.IsNullOrWhiteSpace(txtGuestCharge.Text) Or Not IsNumeric(txtGuestCharge.Text) Then
        MsgBox("Please ensure that the Guest Charge is a numeric code !!")
        txtGuestCharge.Focus()
        Exit Sub
      End If

      sSQL = "Update tbConcierge set "
      sSQL &= "ConciergeGroup='" & SqlText(Trim(txtGroup.Text)) & "',"
      sSQL &= "category='" & SqlText(Trim(cboCategory.Text)) & "',"
      sSQL &= "sJobCode='" & SqlText(Trim(cboJobCode.Text)) & "',"
      sSQL &= "AptCharge=" & CDec(Trim(txtAptCharge.Text)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
      sSQL &= "GuestCharge=" & CDec(Trim(txtGuestCharge.Text)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
      sSQL &= "Availability='" & SqlText(Common.Before(Trim(cboAvailability.Text), "-")) & "'"
      ' lblID.Text is appended as an unquoted number, so a job row must have been selected first
      ' for the where clause to name a row.
      sSQL &= " where ID= " & lblID.Text
      If Not Common.ExecQuery(sSQL, xErrMsg) Then
        Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
        Exit Sub
      End If
      Common.DisplayMessage("tbConcierge Job Updated for: " & Trim(txtGroup.Text) & "-" & Trim(cboCategory.Text) & "," & Trim(cboJobCode.Text), "")
      ReloadJob()
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Deletes every selected lstJob row in one statement by collecting their IDs into an IN list.
  ''' </summary>
  Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    Dim sSQL As String = ""
    Dim sItems As String = ""
    Dim xErrMsg As String = ""
    Dim i As Int16 = 0
    Try
      For Each Item As ListViewItem In lstJob.SelectedItems
        ' SelectedItems is indexed by the counter i. The first ID opens the list with '(' and
        ' later ones add ','; with IDs 3, 7 and 12 selected, sItems becomes '(3,7,12' and then
        ' '(3,7,12)' after the loop.
        If i = 0 Then : sItems = "(" & lstJob.SelectedItems(i).SubItems(1).Text : Else : sItems += "," & lstJob.SelectedItems(i).SubItems(1).Text : End If
        i += 1
      Next
      sItems += ")"
      sSQL = "delete from tbConcierge where ID in " & sItems
      If Not Common.ExecQuery(sSQL, xErrMsg) Then
        ' Here xErrMsg is shown rather than the SQL text.
        Common.DisplayMessage("tbConcierge Delete function : " & xErrMsg, "")
        Exit Sub
      End If
      Common.DisplayMessage("tbConcierge Deleted " & sSQL, "")
      ReloadJob()
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Adds a job code description. The duplicate test uses job code and language together, so one
  ''' code may have one description per language.
  ''' </summary>
  Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
    Try
      Dim rec As Recordset
      Dim sSQL As String
      rec = New Recordset
      Dim xErrMsg As String = ""
      If Common.RecExist("sJobCode", "tbConciergeJobCode", "sJobCode='" & SqlText(cboJobCode2.Text) & "' and Language='" & SqlText(cboLang2.Text) & "'") Then
        MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      sSQL = "insert into tbConciergeJobCode (Language,sJobCode,Description) VALUES ("
      sSQL &= "'" & SqlText(Trim(cboLang2.Text)) & "',"
      sSQL &= "'" & SqlText(Trim(cboJobCode2.Text)) & "',"
      ' The description goes in as an N'' literal, matching the N'' search pattern used in
      ' ReloadJobCode.
      sSQL &= "N'" & SqlText(Trim(txtJobDesc.Text)) & "')"
      If Not Common.ExecQuery(sSQL, xErrMsg) Then
        Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
        Exit Sub
      End If
      Common.DisplayMessage("tbConciergeJobCode Job Added for: " & Trim(cboLang2.Text) & "-" & Trim(cboJobCode2.Text) & ",N" & Trim(txtJobDesc.Text) & "'", "")
      ' Only the job code list is reloaded. The job tab's description labels refresh the next time
      ' a job row is selected.
      ReloadJobCode()
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Adds a category. The duplicate test is on CategoryItem alone, whatever the language.
  ''' </summary>
  Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
    Try
      Dim rec As Recordset
      Dim sSQL As String
      rec = New Recordset
      Dim xErrMsg As String = ""
      If Common.RecExist("CategoryItem", "tbConciergeCategory", "CategoryItem='" & SqlText(txtCatItem.Text) & "'") Then
        MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      sSQL = "insert into tbConciergeCategory (Language,CategoryItem,Description) VALUES ("
      sSQL &= "'" & SqlText(Trim(cboLang.Text)) & "',"
      sSQL &= "'" & SqlText(Trim(txtCatItem.Text)) & "',"
      sSQL &= "N'" & SqlText(Trim(txtCatDesc.Text)) & "')"
      If Not Common.ExecQuery(sSQL, xErrMsg) Then
        Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
        Exit Sub
      End If
      Common.DisplayMessage("tbConciergeCategory Job Added for: " & Trim(cboLang.Text) & "-" & Trim(txtCatItem.Text) & ",N" & Trim(txtCatDesc.Text) & "'", "")
      ' Both the category list and cboCategory are reloaded, because the combo is built from the
      ' distinct CategoryItem values.
      ReloadCategory()
      ReloadCategoryCombo()
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Updates the category row whose ID lstCategory_SelectedIndexChanged placed in lblCatID. No
  ''' duplicate check is made here.
  ''' </summary>
  Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
    Try
      Dim rec As Recordset
      Dim sSQL As String
      rec = New Recordset
      Dim xErrMsg As String = ""
      sSQL = "Update tbConciergeCategory set "
      sSQL &= "Language='" & SqlText(Trim(cboLang.Text)) & "',"
      sSQL &= "CategoryItem='" & SqlText(Trim(txtCatItem.Text)) & "',"
      sSQL &= "Description=N'" & SqlText(Trim(txtCatDesc.Text)) & "'"
      sSQL &= " where ID= " & lblCatID.Text
      If Not Common.ExecQuery(sSQL, xErrMsg) Then
        Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
        Exit Sub
      End If
      Common.DisplayMessage("tbConciergeCategory Updated for: " & Trim(cboLang.Text) & "-" & Trim(txtCatItem.Text) & ",N'" & Trim(txtCatDesc.Text) & "'", "")
      ReloadCategory()
      ReloadCategoryCombo()
    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Deletes all selected category rows through an IN list built as in the job delete, then
  ''' refreshes both the list and the category combo.
  ''' </summary>
  Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
    Try
      Dim sSQL As String = ""
      Dim sItems As String = ""
      Dim xErrMsg As String = ""
      Dim i As Int16 = 0
      For Each Item As ListViewItem In lstCategory.SelectedItems
        If i = 0 Then : sItems = "(" & lstCategory.SelectedItems(i).SubItems(1).Text : Else : sItems += "," & lstCategory.SelectedItems(i).SubItems(1).Text : End If
        i += 1
      Next
      sItems += ")"
      sSQL = "delete from tbConciergeCategory where ID in " & sItems
      If Not Common.ExecQuery(sSQL, xErrMsg) Then
        Common.DisplayMessage("tbConciergeCategory Delete function : " & xErrMsg, "")
        Exit Sub
      End If
      Common.DisplayMessage("tbConciergeCategory Deleted " & sSQL, "")
      ReloadCategory()
      ReloadCategoryCombo()

    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Updates the tbConciergeJobCode row whose ID lstJobCode_SelectedIndexChanged placed in
  ''' lblJobID, then reloads only the job code list.
  ''' </summary>
  Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
    Try
      Dim rec As Recordset
      Dim sSQL As String
      rec = New Recordset
      Dim xErrMsg As String = ""
      sSQL = "Update tbConciergeJobCode set "
      sSQL &= "Language='" & SqlText(Trim(cboLang2.Text)) & "',"
      sSQL &= "sJobCode='" & SqlText(cboJobCode2.Text) & "',"
      sSQL &= "Description=N'" & SqlText(Trim(txtJobDesc.Text)) & "'"
      sSQL &= " where ID= " & lblJobID.Text
      If Not Common.ExecQuery(sSQL, xErrMsg) Then
        Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
        Exit Sub
      End If
      Common.DisplayMessage("tbConciergeJobCode Updated for: " & Trim(cboLang2.Text) & "-" & Trim(cboJobCode2.Text) & ",N'" & Trim(txtJobDesc.Text) & "'", "")
      ReloadJobCode()

    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub
  ''' <summary>
  ''' Deletes the selected job code rows by ID with the same IN list pattern and reloads the job
  ''' code list.
  ''' </summary>
  Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
    Try
      Dim sSQL As String = ""
      Dim sItems As String = ""
      Dim xErrMsg As String = ""
      Dim i As Int16 = 0
      For Each Item As ListViewItem In lstJobCode.SelectedItems
        If i = 0 Then : sItems = "(" & lstJobCode.SelectedItems(i).SubItems(1).Text : Else : sItems += "," & lstJobCode.SelectedItems(i).SubItems(1).Text : End If
        i += 1
      Next
      sItems += ")"
      sSQL = "delete from tbConciergeJobCode where ID in " & sItems
      If Not Common.ExecQuery(sSQL, xErrMsg) Then
        Common.DisplayMessage("tbConciergeJobCode Delete function : " & xErrMsg, "")
        Exit Sub
      End If
      Common.DisplayMessage("tbConciergeJobCode Deleted " & sSQL, "")
      ReloadJobCode()

    Catch ex As Exception
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub

  ''' <summary>
  ''' Opens the concierge job report. It sets the shared report name and parameter list, closes any
  ''' open frmReport, and shows a new instance.
  ''' </summary>
  Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
    Try
      Cursor = Cursors.WaitCursor
      Common.sReportName = "ConciergeJob.rpt"
      Common.GetParameters = New List(Of String)
      ' The parameter list holds a single empty string.
      Common.GetParameters.Add("")
      ' FirstOrDefault finds at most one open frmReport, and that one is closed before the new
      ' form is created.
      Dim frm = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
      If frm IsNot Nothing Then
        frm.Close()
      End If
      Dim f1 As New frmReport
      f1.Show()
      Cursor = Cursors.Default
      Common.DisplayMessage("Concierge Job Code printed", "")
    Catch ex As Exception
      Cursor = Cursors.Default
      Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
    End Try
  End Sub

  ''' <summary>
  ''' Doubles each single quote so the value can sit inside a '...' or N'...' literal; e.g. "Guest's
  ''' Room" becomes "Guest''s Room". Nothing becomes an empty string.
  ''' </summary>
  Private Function SqlText(value As String) As String
    If value Is Nothing Then Return ""
    Return value.Replace("'", "''")
  End Function
End Class
