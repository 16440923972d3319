' Stand-in for Crystal Reports (engine, shared types and the Windows Forms viewer): only the
' members frmReport uses. Nothing is rendered and no .rpt file is read: a ReportDocument keeps the
' report's file name, logon, selection formula, parameter values and subreport formulas, and the
' viewer shows them as plain text.
Namespace CrystalDecisions.Shared
    Public Class ConnectionInfo
        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property UserID As String
        Public Property Password As String
    End Class

    Public Class ParameterDiscreteValue
        Public Property Value As Object
    End Class

    Public Class ParameterValues
        Inherits List(Of ParameterDiscreteValue)
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class ParameterFieldDefinition
        Private applied As New CrystalDecisions.Shared.ParameterValues
        Public Property Name As String

        ''' <summary>A copy of the applied values; changes count only after ApplyCurrentValues.</summary>
        Public ReadOnly Property CurrentValues As CrystalDecisions.Shared.ParameterValues
            Get
                Dim copy As New CrystalDecisions.Shared.ParameterValues
                copy.AddRange(applied)
                Return copy
            End Get
        End Property

        Public Sub ApplyCurrentValues(ByVal values As CrystalDecisions.Shared.ParameterValues)
            applied = New CrystalDecisions.Shared.ParameterValues
            applied.AddRange(values)
        End Sub
    End Class

    ''' <summary>With no report file to define them, a field exists as soon as it is asked for.</summary>
    Public Class ParameterFieldDefinitions
        Inherits List(Of ParameterFieldDefinition)

        ''' <summary>
        ''' Indexes past the end are padded with Nothing and the asked-for slot gets a field named
        ''' after its index, so Item(2) on an empty list yields Nothing, Nothing, Parameter2;
        ''' Crystal raises an error for an index the report does not define.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                While Count <= index
                    Add(Nothing)
                End While
                If MyBase.Item(index) Is Nothing Then MyBase.Item(index) = New ParameterFieldDefinition With {.Name = "Parameter" & index}
                Return MyBase.Item(index)
            End Get
        End Property

        ''' <summary>
        ''' An unknown name adds a new field instead of raising an error as Crystal does for a
        ''' parameter the report lacks.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ParameterFieldDefinition
            Get
                Dim f = Find(Function(p) p IsNot Nothing AndAlso String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
                If f Is Nothing Then
                    f = New ParameterFieldDefinition With {.Name = name}
                    Add(f)
                End If
                Return f
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
    End Class

    Public Class ReportDocument
        Public ReadOnly Property FileName As String = ""
        Public ReadOnly Property Name As String = ""
        Public ReadOnly Property LogOn As New CrystalDecisions.Shared.ConnectionInfo
        Public Property RecordSelectionFormula As String = ""
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property Subreports As New List(Of ReportDocument)

        ''' <summary>
        ''' No file is opened, so a missing or unreadable report raises nothing here, unlike
        ''' Crystal's Load; Name is what follows the last slash or backslash.
        ''' </summary>
        Public Sub Load(ByVal path As String)
            _FileName = path
            _Name = path.Substring(path.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        End Sub

        Public Sub SetDatabaseLogon(ByVal user As String, ByVal password As String, ByVal server As String, ByVal database As String)
            LogOn.UserID = user : LogOn.Password = password : LogOn.ServerName = server : LogOn.DatabaseName = database
        End Sub

        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            Dim s = Subreports.Find(Function(r) String.Equals(r.Name, subreportName, StringComparison.OrdinalIgnoreCase))
            If s Is Nothing Then
                s = New ReportDocument With {._Name = subreportName}
                Subreports.Add(s)
            End If
            Return s
        End Function

        ''' <summary>Unloads the report: its file, formula, parameters and subreports are dropped.</summary>
        Public Sub Close()
            _FileName = "" : _Name = "" : RecordSelectionFormula = ""
            DataDefinition.ParameterFields.Clear() : Subreports.Clear()
        End Sub

        Public Sub Dispose()
            Close()
        End Sub
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    Public Enum ToolPanelViewType
        None
        GroupTree
        ParameterPanel
    End Enum

    ''' <summary>Shows its ReportSource as text in a read-only box; Text returns what is shown.</summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly box As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both}
        Private source As Object
        Public Property ActiveViewIndex As Integer
        Public Property AllowedExportFormats As Integer
        Public Property ToolPanelView As ToolPanelViewType

        Public Sub New()
            Controls.Add(box)
        End Sub

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                ShowReport()
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return box.Text
            End Get
            Set(ByVal value As String)
                box.Text = value
            End Set
        End Property

        Public Overrides Sub Refresh()
            ShowReport()
            MyBase.Refresh()
        End Sub

        Private Sub ShowReport()
            Dim r = TryCast(source, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If r Is Nothing Then box.Text = "" : Return
            Dim lines As New List(Of String) From {"Report: " & r.Name, "Selection formula: " & r.RecordSelectionFormula}
            For Each f In r.DataDefinition.ParameterFields
                If f IsNot Nothing Then lines.Add("Parameter " & f.Name & ": " & String.Join(", ", f.CurrentValues.ConvertAll(Function(v) CStr(v.Value))))
            Next
            For Each s In r.Subreports
                lines.Add("Subreport " & s.Name & " selection formula: " & s.RecordSelectionFormula)
            Next
            box.Text = String.Join(vbCrLf, lines)
        End Sub
    End Class
End Namespace
