' Stands in for Crystal Reports, the report renderer that the program's report classes and report windows call
' (namespaces CrystalDecisions.CrystalReports.Engine, .Shared, .ReportSource and .Windows.Forms),
' which this machine cannot have. It is a plain renderer: a report keeps the data source and the
' parameter values the program gives it, and renders them as text (title, parameters, report
' objects the program changed, and the data rows of each table). ExportToDisk writes that text;
' the viewer control shows it. No .rpt layout is read or written: sections, parameters and report
' objects are made when they are first asked for.
Option Strict Off
Option Explicit On

Imports System.Text

Namespace CrystalDecisions.[Shared]

    ''' <summary>A parameter of a report, as the report classes' getters hand it out.</summary>
    Public Interface IParameterField
        ReadOnly Property Name() As String
    End Interface

    ''' <summary>Windows paper codes; a report whose paper is not set has 0.</summary>
    Public Enum PaperSize
        PaperA4 = 9
        PaperB5 = 13
    End Enum

    Public Enum ExportFormatType
        WordForWindows
    End Enum

    ' The types below are only declared or created by the program; nothing of theirs is called.
    Public Class ExportOptions
    End Class

    Public Class DiskFileDestinationOptions
    End Class

    Public Class RequestContext
    End Class

    Public Class ParameterFields
    End Class

    Public Class ParameterValues
    End Class

    Public Class ParameterDiscreteValue
    End Class

    Public Class ParameterField
    End Class

    Public Class ParameterRangeValue
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        ''' <summary>How long a cached report is kept when its wrapper sets no time of its own.</summary>
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(10)
    End Class

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>
    ''' A report: its data source, parameter values, paper size and title, rendered as text.
    ''' </summary>
    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private ReadOnly mReportDefinition As New ReportDefinition(Me)
        Private ReadOnly mDataDefinition As New DataDefinition()
        Private ReadOnly mPrintOptions As New PrintOptions()
        Private ReadOnly mSummaryInfo As New SummaryInfo()
        Private mDataSource As DataSet

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return mReportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return mDataDefinition
            End Get
        End Property

        Public ReadOnly Property PrintOptions() As PrintOptions
            Get
                Return mPrintOptions
            End Get
        End Property

        Public ReadOnly Property SummaryInfo() As SummaryInfo
            Get
                Return mSummaryInfo
            End Get
        End Property

        ''' <summary>The data the report shows. Nothing (a failed query) leaves the report without rows.</summary>
        Public Sub SetDataSource(ByVal dataSet As DataSet)
            mDataSource = dataSet
        End Sub

        Friend ReadOnly Property DataSource() As DataSet
            Get
                Return mDataSource
            End Get
        End Property

        ''' <summary>Sets the parameter of that name; a name the report has not seen yet adds a parameter.</summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            mDataDefinition.ParameterFields.Find(name).Value = val
        End Sub

        ''' <summary>Sets the parameter at that position (0 is the first).</summary>
        Public Sub SetParameterValue(ByVal index As Integer, ByVal val As Object)
            mDataDefinition.ParameterFields(index).Value = val
        End Sub

        ''' <summary>Writes the report's text rendering to the file; the format only names the file kind.</summary>
        Public Sub ExportToDisk(ByVal formatType As CrystalDecisions.Shared.ExportFormatType, ByVal fileName As String)
            System.IO.File.WriteAllText(fileName, RenderText(), Encoding.UTF8)
        End Sub

        ''' <summary>Layout name shown under the title; a ReportClass gives its resource name.</summary>
        Friend Overridable ReadOnly Property LayoutName() As String
            Get
                Return Me.GetType().Name
            End Get
        End Property

        ''' <summary>
        ''' The text rendering: title, layout and paper, each parameter's name and value, the report
        ''' objects the program changed, then the rows of each table of the data source (binary
        ''' values as their length).
        ''' </summary>
        Friend Function RenderText() As String
            Dim sb As New StringBuilder()
            sb.Append(mSummaryInfo.ReportTitle).Append(vbCrLf)
            sb.Append("Layout: ").Append(LayoutName)
            If mPrintOptions.PaperSize <> 0 Then
                sb.Append("    Paper: ").Append(mPrintOptions.PaperSize.ToString())
            End If
            sb.Append(vbCrLf).Append(vbCrLf)

            sb.Append("Parameters").Append(vbCrLf)
            Dim i As Integer
            For i = 0 To mDataDefinition.ParameterFields.Count - 1
                Dim p As ParameterFieldDefinition = mDataDefinition.ParameterFields(i)
                Dim label As String = p.Name
                If label = "" Then label = "#" & i
                sb.Append("  ").Append(label).Append(" = ").Append(Indent(ValueText(p.Value))).Append(vbCrLf)
            Next

            Dim changed As List(Of ReportObject) = mReportDefinition.ChangedObjects()
            If changed.Count > 0 Then
                sb.Append(vbCrLf).Append("Report objects").Append(vbCrLf)
                For Each obj As ReportObject In changed
                    sb.Append("  ").Append(obj.Name)
                    If TypeOf obj Is TextObject AndAlso CType(obj, TextObject).TextSet Then
                        sb.Append(" = ").Append(Indent(CType(obj, TextObject).Text))
                    End If
                    If obj.WidthSet Then
                        sb.Append("  width ").Append(obj.Width)
                    End If
                    sb.Append(vbCrLf)
                Next
            End If

            If mDataSource IsNot Nothing Then
                For Each table As DataTable In mDataSource.Tables
                    sb.Append(vbCrLf).Append("Table ").Append(table.TableName).Append(" (").Append(table.Rows.Count).Append(" rows)").Append(vbCrLf)
                    Dim r As Integer = 0
                    For Each row As DataRow In table.Rows
                        r += 1
                        sb.Append("  Row ").Append(r).Append(vbCrLf)
                        For Each col As DataColumn In table.Columns
                            sb.Append("    ").Append(col.ColumnName).Append(" = ").Append(Indent(ValueText(row(col)))).Append(vbCrLf)
                        Next
                    Next
                Next
            End If
            Return sb.ToString()
        End Function

        Private Shared Function ValueText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                Return ""
            End If
            If TypeOf value Is Byte() Then
                Return "<" & CType(value, Byte()).Length & " bytes>"
            End If
            Return value.ToString()
        End Function

        ''' <summary>Keeps a value of several lines under its name.</summary>
        Private Shared Function Indent(ByVal text As String) As String
            If text Is Nothing Then Return ""
            Return text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf & "      ")
        End Function
    End Class

    ''' <summary>Base of the program's typed report classes, which name their layout.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Private mResourceName As String = ""
        Private mNewGenerator As Boolean
        Private mFullResourceName As String = ""

        Public Overridable Property ResourceName() As String
            Get
                Return mResourceName
            End Get
            Set(ByVal value As String)
                mResourceName = value
            End Set
        End Property

        Public Overridable Property NewGenerator() As Boolean
            Get
                Return mNewGenerator
            End Get
            Set(ByVal value As Boolean)
                mNewGenerator = value
            End Set
        End Property

        Public Overridable Property FullResourceName() As String
            Get
                Return mFullResourceName
            End Get
            Set(ByVal value As String)
                mFullResourceName = value
            End Set
        End Property

        Friend Overrides ReadOnly Property LayoutName() As String
            Get
                If ResourceName <> "" Then Return ResourceName
                Return MyBase.LayoutName
            End Get
        End Property
    End Class

    Public Class PrintOptions
        Private mPaperSize As CrystalDecisions.Shared.PaperSize

        ''' <summary>0 until the program sets one: the layout's own paper.</summary>
        Public Property PaperSize() As CrystalDecisions.Shared.PaperSize
            Get
                Return mPaperSize
            End Get
            Set(ByVal value As CrystalDecisions.Shared.PaperSize)
                mPaperSize = value
            End Set
        End Property
    End Class

    Public Class SummaryInfo
        Private mReportTitle As String = ""

        Public Property ReportTitle() As String
            Get
                Return mReportTitle
            End Get
            Set(ByVal value As String)
                mReportTitle = value
            End Set
        End Property
    End Class

    Public Class DataDefinition
        Private ReadOnly mParameterFields As New ParameterFieldDefinitions()

        Public ReadOnly Property ParameterFields() As ParameterFieldDefinitions
            Get
                Return mParameterFields
            End Get
        End Property
    End Class

    ''' <summary>The report's parameters in order; asking for a position past the end adds unnamed ones.</summary>
    Public Class ParameterFieldDefinitions
        Private ReadOnly mItems As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                If index < 0 Then
                    Throw New ArgumentOutOfRangeException("index")
                End If
                Do While mItems.Count <= index
                    mItems.Add(New ParameterFieldDefinition(""))
                Loop
                Return mItems(index)
            End Get
        End Property

        Friend ReadOnly Property Count() As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        ''' <summary>The parameter of that name, added at the end when there is none.</summary>
        Friend Function Find(ByVal name As String) As ParameterFieldDefinition
            For Each p As ParameterFieldDefinition In mItems
                If p.Name = name Then Return p
            Next
            Dim added As New ParameterFieldDefinition(name)
            mItems.Add(added)
            Return added
        End Function
    End Class

    Public Class ParameterFieldDefinition
        Implements CrystalDecisions.Shared.IParameterField

        Private ReadOnly mName As String
        Friend Value As Object

        Friend Sub New(ByVal name As String)
            mName = name
        End Sub

        Public ReadOnly Property Name() As String Implements CrystalDecisions.Shared.IParameterField.Name
            Get
                Return mName
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Private ReadOnly mSections As Sections
        Private ReadOnly mReportObjects As ReportObjects

        Friend Sub New(ByVal report As ReportDocument)
            mSections = New Sections(report)
            mReportObjects = New ReportObjects(report, mSections)
        End Sub

        Public ReadOnly Property Sections() As Sections
            Get
                Return mSections
            End Get
        End Property

        ''' <summary>The objects of every section; a name no section holds yet is added here.</summary>
        Public ReadOnly Property ReportObjects() As ReportObjects
            Get
                Return mReportObjects
            End Get
        End Property

        Friend Function ChangedObjects() As List(Of ReportObject)
            Dim list As New List(Of ReportObject)
            For Each sec As Section In mSections.All
                list.AddRange(sec.ReportObjects.Changed())
            Next
            list.AddRange(mReportObjects.Changed())
            Return list
        End Function
    End Class

    ''' <summary>The report's sections; "SectionN" is the N-th one, as by position N-1.</summary>
    Public Class Sections
        Private ReadOnly mReport As ReportDocument
        Private ReadOnly mItems As New List(Of Section)

        Friend Sub New(ByVal report As ReportDocument)
            mReport = report
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                If index < 0 Then
                    Throw New ArgumentOutOfRangeException("index")
                End If
                Do While mItems.Count <= index
                    mItems.Add(New Section("Section" & (mItems.Count + 1), mReport))
                Loop
                Return mItems(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Section
            Get
                Dim n As Integer
                If name.StartsWith("Section") AndAlso Integer.TryParse(name.Substring(7), n) AndAlso n > 0 Then
                    Return Item(n - 1)
                End If
                For Each sec As Section In mItems
                    If sec.Name = name Then Return sec
                Next
                Dim added As New Section(name, mReport)
                mItems.Add(added)
                Return added
            End Get
        End Property

        Friend ReadOnly Property All() As List(Of Section)
            Get
                Return mItems
            End Get
        End Property
    End Class

    Public Class Section
        Private ReadOnly mName As String
        Private ReadOnly mReportObjects As ReportObjects

        Friend Sub New(ByVal name As String, ByVal report As ReportDocument)
            mName = name
            mReportObjects = New ReportObjects(report, Nothing)
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property ReportObjects() As ReportObjects
            Get
                Return mReportObjects
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Report objects by name, made when first asked for. Their kind follows the names the report
    ''' designer gives: "TextN" is a text object; a name made of a data column's name and a number
    ''' is a field of that column, a blob field when the column holds bytes.
    ''' </summary>
    Public Class ReportObjects
        Private ReadOnly mReport As ReportDocument
        Private ReadOnly mSections As Sections
        Private ReadOnly mItems As New List(Of ReportObject)

        Friend Sub New(ByVal report As ReportDocument, ByVal sections As Sections)
            mReport = report
            mSections = sections
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                If mSections IsNot Nothing Then
                    For Each sec As Section In mSections.All
                        Dim found As ReportObject = sec.ReportObjects.Lookup(name)
                        If found IsNot Nothing Then Return found
                    Next
                End If
                Dim obj As ReportObject = Lookup(name)
                If obj Is Nothing Then
                    obj = MakeObject(name)
                    mItems.Add(obj)
                End If
                Return obj
            End Get
        End Property

        Friend Function Lookup(ByVal name As String) As ReportObject
            For Each obj As ReportObject In mItems
                If obj.Name = name Then Return obj
            Next
            Return Nothing
        End Function

        Friend Function Changed() As List(Of ReportObject)
            Return mItems.FindAll(Function(o) o.WidthSet OrElse (TypeOf o Is TextObject AndAlso CType(o, TextObject).TextSet))
        End Function

        Private Function MakeObject(ByVal name As String) As ReportObject
            Dim stem As String = name.TrimEnd("0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c)
            If stem = "Text" AndAlso stem.Length < name.Length Then
                Return New TextObject(name)
            End If
            If mReport.DataSource IsNot Nothing Then
                For Each table As DataTable In mReport.DataSource.Tables
                    If table.Columns.Contains(stem) AndAlso table.Columns(stem).DataType Is GetType(Byte()) Then
                        Return New BlobFieldObject(name)
                    End If
                Next
            End If
            Return New ReportObject(name)
        End Function
    End Class

    Public Class ReportObject
        Private ReadOnly mName As String
        Private mWidth As Integer
        Friend WidthSet As Boolean

        Friend Sub New(ByVal name As String)
            mName = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property

        ''' <summary>Width in twips; 0 hides the object.</summary>
        Public Property Width() As Integer
            Get
                Return mWidth
            End Get
            Set(ByVal value As Integer)
                mWidth = value
                WidthSet = True
            End Set
        End Property
    End Class

    Public Class BlobFieldObject
        Inherits ReportObject

        Friend Sub New(ByVal name As String)
            MyBase.New(name)
        End Sub
    End Class

    Public Class TextObject
        Inherits ReportObject

        Private mText As String = ""
        Friend TextSet As Boolean

        Friend Sub New(ByVal name As String)
            MyBase.New(name)
        End Sub

        Public Property Text() As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
                TextSet = True
            End Set
        End Property
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' Shows a report: when ReportSource is set, the report's text rendering appears in a read-only
    ''' text box that fills the control.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.Control

        Private ReadOnly mText As New Global.System.Windows.Forms.TextBox()
        Private ReadOnly mBaseFontSize As Single
        Private mReportSource As Object
        Private mActiveViewIndex As Integer
        Private mDisplayGroupTree As Boolean = True
        Private mSelectionFormula As String = ""
        Private mViewTimeSelectionFormula As String = ""

        Public Sub New()
            mText.Multiline = True
            mText.ReadOnly = True
            mText.ScrollBars = Global.System.Windows.Forms.ScrollBars.Both
            mText.WordWrap = False
            mText.BackColor = Color.White
            mText.Font = New Font(FontFamily.GenericMonospace, 10.0!)
            mBaseFontSize = mText.Font.Size
            Me.Controls.Add(mText)
        End Sub

        ''' <summary>Keeps the text box over the whole control.</summary>
        Protected Overrides Sub OnLayout(ByVal levent As Global.System.Windows.Forms.LayoutEventArgs)
            MyBase.OnLayout(levent)
            mText.Bounds = Me.ClientRectangle
        End Sub

        ''' <summary>The report shown; a ReportDocument is rendered, Nothing clears the view.</summary>
        Public Property ReportSource() As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                If TypeOf value Is CrystalDecisions.CrystalReports.Engine.ReportDocument Then
                    mText.Text = CType(value, CrystalDecisions.CrystalReports.Engine.ReportDocument).RenderText()
                Else
                    mText.Text = ""
                End If
            End Set
        End Property

        ''' <summary>Scales the shown text to that percentage of its normal size.</summary>
        Public Sub Zoom(ByVal zoomLevel As Integer)
            If zoomLevel > 0 Then
                mText.Font = New Font(mText.Font.FontFamily, mBaseFontSize * zoomLevel / 100.0!)
            End If
        End Sub

        Public Property BorderStyle() As Global.System.Windows.Forms.BorderStyle
            Get
                Return mText.BorderStyle
            End Get
            Set(ByVal value As Global.System.Windows.Forms.BorderStyle)
                mText.BorderStyle = value
            End Set
        End Property

        Public Property ActiveViewIndex() As Integer
            Get
                Return mActiveViewIndex
            End Get
            Set(ByVal value As Integer)
                mActiveViewIndex = value
            End Set
        End Property

        Public Property DisplayGroupTree() As Boolean
            Get
                Return mDisplayGroupTree
            End Get
            Set(ByVal value As Boolean)
                mDisplayGroupTree = value
            End Set
        End Property

        Public Property SelectionFormula() As String
            Get
                Return mSelectionFormula
            End Get
            Set(ByVal value As String)
                mSelectionFormula = value
            End Set
        End Property

        Public Property ViewTimeSelectionFormula() As String
            Get
                Return mViewTimeSelectionFormula
            End Get
            Set(ByVal value As String)
                mViewTimeSelectionFormula = value
            End Set
        End Property
    End Class

End Namespace
