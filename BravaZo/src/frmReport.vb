' Loads the Crystal report named by sReportName from the report_SQL folder beside the executable,
' logs it on to the CallCenter database, and shows it in CrystalReportViewer2 when the viewer
' loads. GetFormula reads the shared parameter list, returns the record selection formula and also
' sets strReportTitle, which the load handler then reads to decide whether to pass report
' parameters. Report-specific values come from GetJobParameters. Once the report is the viewer's
' source, the form-closed handler releases it; before that, the load handler's error path does.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO

Public Class frmReport
    ''' <summary>
    ''' Set by GetFormula and read afterwards in the load handler; while empty, no report parameters
    ''' are passed at all.
    ''' </summary>
    Dim strReportTitle As String = ""

    ''' <summary>
    ''' Returns the first GetParameters entry as the selection formula, or an empty string when the
    ''' list is empty or anything throws, in which case the load handler applies no filter.
    ''' </summary>
    Private Function GetFormula(ByVal rptCode As String) As String
        Dim strKeyValue As String = ""
        Try
            GetFormula = ""
            Select Case rptCode
                Case "WakeupTaskByRoom", "WakeupTaskByTime", "WakeupTaskByTimeSum"
                    'Get formula for WakeupTaskByRoom report
                    If GetParameters.Count > 0 Then
                        strKeyValue = GetParameters(0)
                    End If
                    ' Wakeup reports clear the title, so the load handler passes no parameters for
                    ' them.
                    strReportTitle = ""
                Case "JobMasterClient"
                    If GetParameters.Count > 0 Then
                        strKeyValue = GetParameters(0)
                    End If

                    ' The title is taken only when a second entry is given.
                    If GetParameters.Count > 1 Then
                        strReportTitle = GetParameters(1)
                    End If
                Case Else
                    If GetParameters.Count > 0 Then
                        strKeyValue = GetParameters(0)
                    End If
                    ' Unlike JobMasterClient, other reports take a title only with exactly two
                    ' entries; three or more leave strReportTitle unchanged.
                    If GetParameters.Count = 2 Then
                        strReportTitle = GetParameters(1)
                    End If

            End Select

            GetFormula = strKeyValue

        Catch ex As Exception
            GetFormula = ""
        End Try
    End Function

    Private Sub CrystalReportViewer2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer2.Load
        Dim oRpt As New ReportDocument
        Dim strFormula As String = ""
        Try
            'Set login for to report
            Dim ConnInfo As New ConnectionInfo

            ConnInfo.ServerName = "CallCenter"
            ConnInfo.DatabaseName = "CallCenter"
            ConnInfo.UserID = "sa"
            ConnInfo.Password = "<password>"

            oRpt.Load(AppDomain.CurrentDomain.BaseDirectory + "report_SQL\" + sReportName)

            oRpt.SetDatabaseLogon(ConnInfo.UserID, ConnInfo.Password, ConnInfo.ServerName, ConnInfo.DatabaseName)
            ' The Select keys on the bare name, so "JobMasterClient.rpt" matches Case
            ' "JobMasterClient".
            strFormula = GetFormula(System.IO.Path.GetFileNameWithoutExtension(sReportName))
        
            If strFormula <> "" Then
                oRpt.RecordSelectionFormula = strFormula
            End If

            ' The JobMasterClient and LostAndFound parameters below sit inside this check, so they
            ' are passed only when a title was given.
            If strReportTitle <> "" Then

                If sReportName = "JobMasterClient.rpt" Then
                    'Get + pass parameter to report
                    Dim myFields As ParameterFieldDefinitions
                    Dim myField As ParameterFieldDefinition
                    Dim myValues As ParameterValues
                    Dim myDiscreteValue As ParameterDiscreteValue

                    myFields = oRpt.DataDefinition.ParameterFields
                    ' Fills parameter fields 1 to 5 from GetJobParameters(1) to (5). Entry 6 is
                    ' the followup subreport's formula.
                    For iCount As Integer = 1 To 5
                        myField = myFields(iCount)
                        myValues = myField.CurrentValues
                        myDiscreteValue = New ParameterDiscreteValue()
                        myDiscreteValue.Value = GetJobParameters(iCount)
                        myValues.Add(myDiscreteValue)
                        myField.ApplyCurrentValues(myValues)
                    Next

                    oRpt.OpenSubreport("followup").RecordSelectionFormula = GetJobParameters(6)
                End If


                If sReportName = "LostAndFound.rpt" Then
                    'Get + pass parameter to report
                    Dim myFields As ParameterFieldDefinitions
                    Dim myField As ParameterFieldDefinition
                    Dim myValues As ParameterValues
                    Dim myDiscreteValue As ParameterDiscreteValue

                    myFields = oRpt.DataDefinition.ParameterFields
                    For iCount As Integer = 0 To GetJobParameters.Count - 1
                        ' Entry iCount goes to field position iCount + 1, so position 0 is never
                        ' filled here; three entries fill positions 1 to 3.
                        myField = myFields(iCount + 1)
                        myValues = myField.CurrentValues
                        myDiscreteValue = New ParameterDiscreteValue()
                        myDiscreteValue.Value = GetJobParameters(iCount)
                        myValues.Add(myDiscreteValue)
                        myField.ApplyCurrentValues(myValues)
                    Next

                End If
                Dim myFields1 As ParameterFieldDefinitions
                Dim myField1 As ParameterFieldDefinition
                Dim myValues1 As ParameterValues
                Dim myDiscreteValue1 As ParameterDiscreteValue

                myFields1 = oRpt.DataDefinition.ParameterFields
                ' Looked up by name, so it works whatever position ReportTitle holds among the
                ' fields.
                myField1 = myFields1("ReportTitle")

                myValues1 = myField1.CurrentValues


                myDiscreteValue1 = New ParameterDiscreteValue()
                myDiscreteValue1.Value = strReportTitle

                myValues1.Add(myDiscreteValue1)
                myField1.ApplyCurrentValues(myValues1)
            End If

            ' Assigned only after all setup succeeds, which the catch relies on to tell whether
            ' the viewer owns the report.
            CrystalReportViewer2.ReportSource = oRpt

            Dim iExportFormat As Integer

            ' The terms are distinct powers of two, so their sum, 1607, equals their bitwise
            ' combination of export flags.
            iExportFormat = 1 + 2 + 4 + 64 + 512 + 1024

            Me.CrystalReportViewer2.AllowedExportFormats = iExportFormat
            CrystalReportViewer2.Refresh()

        Catch ex As Exception
            ' A report already handed to the viewer is left for the form-closed handler to
            ' release, avoiding a second dispose.
            If CrystalReportViewer2.ReportSource IsNot oRpt Then
                oRpt.Close()
                oRpt.Dispose()
            End If
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try


    End Sub

    Private Sub frmReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim oRpt As ReportDocument = TryCast(CrystalReportViewer2.ReportSource, ReportDocument)
        If oRpt IsNot Nothing Then
            ' Detached from the viewer before it is closed and disposed.
            CrystalReportViewer2.ReportSource = Nothing
            oRpt.Close()
            oRpt.Dispose()
        End If
    End Sub
End Class
