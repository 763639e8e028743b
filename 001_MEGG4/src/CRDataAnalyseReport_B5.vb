Option Strict Off
Option Explicit On

''' <summary>
''' Typed wrapper over the embedded report file. Every member reaches into the report by position,
''' not by name. The order of sections and parameters in the .rpt is therefore part of this class's
''' contract, and both must change together.
''' </summary>
Public Class CRDataAnalyseReport_B5
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The getters below keep no fields of their own. Each one reads ReportDefinition or
    ''' DataDefinition, both inherited from ReportClass, on every call, so the result always comes
    ''' from whatever the base class holds at that moment.
    ''' </summary>
    Public Sub New()
        ' No setup of its own. Every member below reads state held by the base class.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The setter ignores its argument, so assigning another name has no effect and the getter
    ''' keeps returning this literal. The text is what FullResourceName holds after its last dot, so
    ''' a change to one must be copied to the other.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Only the file name. FullResourceName carries the same name with the namespace in
            ' front.
            Return "CRDataAnalyseReport_B5.rpt"
        End Get
        Set(ByVal value As String)
            '不做任何事情
        End Set
    End Property

    ''' <summary>
    ''' The getter reads no state. Every instance and every call therefore give the same answer, no
    ''' matter what a caller assigned before.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always True. The setter drops any assigned value, so callers cannot change it.
            Return True
        End Get
        Set(ByVal value As Boolean)
            '不做任何事情
        End Set
    End Property

    ''' <summary>
    ''' The setter throws away its argument, so code cannot point the report at a different resource
    ''' by assigning to this property. Only an edit of this literal changes where the report is
    ''' looked up.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' Must equal the namespace, then a dot, then ResourceName. If the .rpt file is renamed
            ' or moved to another namespace, change both strings together, or the embedded report
            ' cannot be located.
            Return "MEGG_4.CRDataAnalyseReport_B5.rpt"
        End Get
        Set(ByVal value As String)
            '不做任何事情
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid, and kept out of code the designer writes. These members are
    ''' reached only from code and are never stored as designer settings. The same pair of
    ''' attributes sits on every getter below.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are read by position, 0 to 4. Reordering or deleting a section in the
            ' designer silently changes which section each property returns. Once an index passes
            ' the last section, the getter fails at run time.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    ''' <summary>
    ''' Section2 reads Sections(1). For all five section getters, the index is the number in the
    ''' property name minus one, so Section4 reads Sections(3) and Section5 reads Sections(4).
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 1.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' Nothing is cached. Each read asks the base class again instead of reusing the Section it
    ''' returned last time, so the result is whatever sits at position 2 when the call is made.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 2.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    ''' <summary>
    ''' Section4 reads position 3, one below the number in its name. In a report with only three
    ''' sections, this getter and Section5 fail, while Section1 to Section3 still work.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 3.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    ''' <summary>
    ''' With Section1 to Section4, the five getters cover positions 0, 1, 2, 3 and 4, each once,
    ''' with no gap and no repeat.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 4 is the last section with a property. Any further section added to the report
            ' has no typed getter here.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    ''' <summary>
    ''' The getter only looks the field up and assigns it no value. Any value must be applied by the
    ''' caller through the IParameterField it returns. Position 0 is also the start of the normal
    ''' group, so normal1 is 0 + 1 − 1 = 0 by the first-block rule.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_normal1() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter getters cover positions 0 to 107, and each index is used exactly once. No
            ' getter checks the property name against the parameter's name in the report. If
            ' parameters are reordered in the designer, the getters return the wrong field with no
            ' error, so this list must follow the .rpt order exactly.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' By the first-block rule, normal2 is group start 0 + suffix 2 − 1 = 1. Its second-block
    ''' partner normal6 is 48 higher, at 49.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_normal2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Index 0 + 3 − 1 = 2. Its partner normal7 sits 48 higher, at 50, the same distance that
    ''' separates every pair across the first eight groups.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_normal3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    ''' <summary>
    ''' Index 3 ends the normal group. The next index, 4, already belongs to brady1, so adding a
    ''' field inside any group moves every later getter by one.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_normal4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    ''' <summary>
    ''' brady1's partner brady5 is at 52, exactly 48 higher. That gap of 48 holds for all eight
    ''' groups before the patient fields. It does not hold for DF and DP, whose gap is 45.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_brady1() As CrystalDecisions.Shared.IParameterField
        Get
            ' First block, suffixes 1 to 4, in eight groups of four: normal 0–3, brady 4–7, tahcy
            ' 8–11, arrhythmia 12–15, ICF 16–19, ICP 20–23, SDF 24–27, SDP 28–31. Index = group
            ' start + suffix − 1. For example, tahcy3 = 8 + 3 − 1 = 10.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    ''' <summary>
    ''' The brady group starts at 4, so brady2 is 4 + 2 − 1 = 5, and brady6 is 5 + 48 = 53.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_brady2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    ''' <summary>
    ''' Index 4 + 3 − 1 = 6. Using brady3 where brady7 (54) is meant lands 48 slots off, on a field
    ''' of the same group in the other block, and no error is raised.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_brady3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    ''' <summary>
    ''' brady4 closes the brady group at 4 + 4 − 1 = 7. tahcy1 begins right after it, at 8.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_brady4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    ''' <summary>
    ''' In the first block, a group start is always 4 × group position. tahcy is group 2, so its
    ''' start is 4 × 2 = 8, and the same rule gives 16 for ICF at position 4.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tahcy1() As CrystalDecisions.Shared.IParameterField
        Get
            ' tahcy1 to tahcy4 are 8–11. Their suffix 5 to 8 partners start at 56, not 12.
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    ''' <summary>
    ''' Index 8 + 2 − 1 = 9. Its partner tahcy6 is 9 + 48 = 57.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tahcy2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

    ''' <summary>
    ''' Index 8 + 3 − 1 = 10. Its partner tahcy7 is 10 + 48 = 58, and the getter for that partner
    ''' reads ParameterFields(58).
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tahcy3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property

    ''' <summary>
    ''' Index 8 + 4 − 1 = 11, the last of the tahcy group. The next group opens at 12.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tahcy4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property

    ''' <summary>
    ''' arrhythmia is group 3, so its start is 4 × 3 = 12.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_arrhythmia1() As CrystalDecisions.Shared.IParameterField
        Get
            ' arrhythmia1 to arrhythmia4 are 12–15. Their suffix 5 to 8 partners start at 60.
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property

    ''' <summary>
    ''' Index 12 + 2 − 1 = 13. Its partner arrhythmia6 is 13 + 48 = 61.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_arrhythmia2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property

    ''' <summary>
    ''' Index 12 + 3 − 1 = 14. Its partner arrhythmia7 is 14 + 48 = 62.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_arrhythmia3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property

    ''' <summary>
    ''' Index 12 + 4 − 1 = 15 ends the fourth group. That is the halfway point of the 32 group
    ''' slots, 0 to 31, in the first block.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_arrhythmia4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property

    ''' <summary>
    ''' ICF is group 4, so its start is 4 × 4 = 16.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICF1() As CrystalDecisions.Shared.IParameterField
        Get
            ' ICF1 to ICF4 are 16–19. Their suffix 5 to 8 partners start at 64.
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property

    ''' <summary>
    ''' Index 16 + 2 − 1 = 17. Its partner ICF6 is 17 + 48 = 65.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICF2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(17)
        End Get
    End Property

    ''' <summary>
    ''' Index 16 + 3 − 1 = 18. Its partner ICF7 is 18 + 48 = 66.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICF3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(18)
        End Get
    End Property

    ''' <summary>
    ''' Index 16 + 4 − 1 = 19, the last ICF field in the first block. Its partner ICF8 is at 67.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICF4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(19)
        End Get
    End Property

    ''' <summary>
    ''' ICP is group 5, so its start is 4 × 5 = 20.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICP1() As CrystalDecisions.Shared.IParameterField
        Get
            ' ICP1 to ICP4 are 20–23. Their suffix 5 to 8 partners start at 68.
            Return Me.DataDefinition.ParameterFields(20)
        End Get
    End Property

    ''' <summary>
    ''' Index 20 + 2 − 1 = 21. Its partner ICP6 is 21 + 48 = 69.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICP2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(21)
        End Get
    End Property

    ''' <summary>
    ''' Index 20 + 3 − 1 = 22. Its partner ICP7 is 22 + 48 = 70.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICP3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(22)
        End Get
    End Property

    ''' <summary>
    ''' Index 20 + 4 − 1 = 23. Its partner ICP8 is 23 + 48 = 71.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICP4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(23)
        End Get
    End Property

    ''' <summary>
    ''' SDF is group 6, so its start is 4 × 6 = 24.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDF1() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDF1 to SDF4 are 24–27. Their suffix 5 to 8 partners start at 72.
            Return Me.DataDefinition.ParameterFields(24)
        End Get
    End Property

    ''' <summary>
    ''' Index 24 + 2 − 1 = 25. Its partner SDF6 is 25 + 48 = 73.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDF2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(25)
        End Get
    End Property

    ''' <summary>
    ''' Index 24 + 3 − 1 = 26. Its partner SDF7 is 26 + 48 = 74, which matches the worked example
    ''' given at normal5.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDF3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(26)
        End Get
    End Property

    ''' <summary>
    ''' Index 24 + 4 − 1 = 27. Its partner SDF8 is 27 + 48 = 75.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDF4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(27)
        End Get
    End Property

    ''' <summary>
    ''' SDP is group 7, the last of the eight with a regular start, at 4 × 7 = 28.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDP1() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDP1 to SDP4 are 28–31. Their suffix 5 to 8 partners start at 76.
            Return Me.DataDefinition.ParameterFields(28)
        End Get
    End Property

    ''' <summary>
    ''' Index 28 + 2 − 1 = 29. Its partner SDP6 is 29 + 48 = 77.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDP2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(29)
        End Get
    End Property

    ''' <summary>
    ''' Index 28 + 3 − 1 = 30. Its partner SDP7 is 30 + 48 = 78.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDP3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(30)
        End Get
    End Property

    ''' <summary>
    ''' Index 28 + 4 − 1 = 31. Eight groups of four fill exactly 32 slots, 0 to 31, so the next free
    ''' index is 32.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDP4() As CrystalDecisions.Shared.IParameterField
        Get
            ' Last field of the first eight groups. The patient fields come next, not DF.
            Return Me.DataDefinition.ParameterFields(31)
        End Get
    End Property

    ''' <summary>
    ''' Takes index 32, directly after SDP4. From here on, the "group start = 4 × position" rule no
    ''' longer gives correct indices.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_病人编号() As CrystalDecisions.Shared.IParameterField
        Get
            ' Three patient fields at 32–34 interrupt the numeric groups. Any new parameter placed
            ' here pushes DF, DP, RP and everything after them up by one.
            Return Me.DataDefinition.ParameterFields(32)
        End Get
    End Property

    ''' <summary>
    ''' Index 33, the second of the three patient fields, between 病人编号 and 操作日期.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_病人姓名() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(33)
        End Get
    End Property

    ''' <summary>
    ''' Removing any of the three patient fields from the report would move DF1 from 35 to 34. Every
    ''' getter from DF1 onward would then read the field one slot below the one it names, and
    ''' txtDoctorSign would fail past the end.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_操作日期() As CrystalDecisions.Shared.IParameterField
        Get
            ' Last of the three patient fields, 32–34. The next slot, 35, belongs to DF1.
            Return Me.DataDefinition.ParameterFields(34)
        End Get
    End Property

    ''' <summary>
    ''' The first-block rule would put DF at 4 × 8 = 32. The three patient fields push it to 32 + 3
    ''' = 35, so DF and everything after it need their own offsets.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DF1() As CrystalDecisions.Shared.IParameterField
        Get
            ' DF, DP and RP follow the three patient fields: DF 35–38, DP 39–42, RP 43–46. This is
            ' why DF1 is 35 and not 32.
            Return Me.DataDefinition.ParameterFields(35)
        End Get
    End Property

    ''' <summary>
    ''' Index 35 + 2 − 1 = 36. Its partner DF6 is 81, which is 45 higher, not 48 as for the groups
    ''' before the patient fields.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DF2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(36)
        End Get
    End Property

    ''' <summary>
    ''' Index 35 + 3 − 1 = 37. Its partner DF7 is 37 + 45 = 82.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DF3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(37)
        End Get
    End Property

    ''' <summary>
    ''' Index 35 + 4 − 1 = 38. Its partner DF8 is 38 + 45 = 83.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DF4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(38)
        End Get
    End Property

    ''' <summary>
    ''' DP starts four slots after DF1: 35 + 4 = 39.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DP1() As CrystalDecisions.Shared.IParameterField
        Get
            ' DP1 to DP4 are 39–42. Their suffix 5 to 8 partners start at 84.
            Return Me.DataDefinition.ParameterFields(39)
        End Get
    End Property

    ''' <summary>
    ''' Index 39 + 2 − 1 = 40. Its partner DP6 is 40 + 45 = 85.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DP2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(40)
        End Get
    End Property

    ''' <summary>
    ''' Index 39 + 3 − 1 = 41. Its partner DP7 is 41 + 45 = 86.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DP3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(41)
        End Get
    End Property

    ''' <summary>
    ''' Index 39 + 4 − 1 = 42. Its partner DP8 is 42 + 45 = 87, the end of the second numeric block.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DP4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(42)
        End Get
    End Property

    ''' <summary>
    ''' RP starts four slots after DP1: 39 + 4 = 43. Since it has no second-block partners, the ±45
    ''' shift used for DF and DP does not apply here.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_RP1() As CrystalDecisions.Shared.IParameterField
        Get
            ' RP has only suffixes 1 to 4. Unlike DF and DP, the second block holds no RP5 to RP8.
            Return Me.DataDefinition.ParameterFields(43)
        End Get
    End Property

    ''' <summary>
    ''' Index 43 + 2 − 1 = 44.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_RP2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(44)
        End Get
    End Property

    ''' <summary>
    ''' Index 43 + 3 − 1 = 45.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_RP3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(45)
        End Get
    End Property

    ''' <summary>
    ''' Index 43 + 4 − 1 = 46. Counting from 0, the groups, the three patient fields, DF, DP and RP
    ''' together take 47 slots.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_RP4() As CrystalDecisions.Shared.IParameterField
        Get
            ' Last numeric field before ReportTitle at 47.
            Return Me.DataDefinition.ParameterFields(46)
        End Get
    End Property

    ''' <summary>
    ''' Its index equals the count of slots before it: 32 group fields, plus 3 patient fields, plus
    ''' 12 DF, DP and RP fields, gives 47.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ReportTitle() As CrystalDecisions.Shared.IParameterField
        Get
            ' Sits between the two numeric blocks. Inserting any parameter ahead of it shifts
            ' every index from 47 upward, which covers all suffix 5 to 8 fields and all patient
            ' details.
            Return Me.DataDefinition.ParameterFields(47)
        End Get
    End Property

    ''' <summary>
    ''' With no RP group in this block, it ends after DP. Ten groups of four span 48 to 48 + 40 − 1
    ''' = 87.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_normal5() As CrystalDecisions.Shared.IParameterField
        Get
            ' The second numeric block starts here and holds suffixes 5 to 8. It has ten groups of
            ' four: the same eight groups as the first block, then DF and DP. Index = 48 + 4 ×
            ' group position + suffix − 5. For example, SDF7 is group 6, so 48 + 24 + 2 = 74.
            Return Me.DataDefinition.ParameterFields(48)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 4 × 0 + 6 − 5 = 49. Its first-block partner normal2 is 49 − 48 = 1.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_normal6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(49)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 0 + 7 − 5 = 50. Its first-block partner normal3 is 50 − 48 = 2.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_normal7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(50)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 0 + 8 − 5 = 51 closes the normal group of the second block.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_normal8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(51)
        End Get
    End Property

    ''' <summary>
    ''' brady is group position 1 here too, so its start is 48 + 4 × 1 = 52.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_brady5() As CrystalDecisions.Shared.IParameterField
        Get
            ' brady5 to brady8 are 52–55, while brady1 to brady4 are 4–7.
            Return Me.DataDefinition.ParameterFields(52)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 4 + 6 − 5 = 53.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_brady6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(53)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 4 + 7 − 5 = 54.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_brady7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(54)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 4 + 8 − 5 = 55, the last brady field. Its first-block partner brady4 is 55 − 48 =
    ''' 7.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_brady8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(55)
        End Get
    End Property

    ''' <summary>
    ''' tahcy is group position 2, so its start is 48 + 4 × 2 = 56.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tahcy5() As CrystalDecisions.Shared.IParameterField
        Get
            ' tahcy5 to tahcy8 are 56–59, while tahcy1 to tahcy4 are 8–11.
            Return Me.DataDefinition.ParameterFields(56)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 8 + 6 − 5 = 57.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tahcy6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(57)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 8 + 7 − 5 = 58.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tahcy7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(58)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 8 + 8 − 5 = 59. Its first-block partner tahcy4 is 59 − 48 = 11.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tahcy8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(59)
        End Get
    End Property

    ''' <summary>
    ''' arrhythmia is group position 3, so its start is 48 + 4 × 3 = 60.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_arrhythmia5() As CrystalDecisions.Shared.IParameterField
        Get
            ' arrhythmia5 to arrhythmia8 are 60–63, while arrhythmia1 to arrhythmia4 are 12–15.
            Return Me.DataDefinition.ParameterFields(60)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 12 + 6 − 5 = 61.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_arrhythmia6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(61)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 12 + 7 − 5 = 62.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_arrhythmia7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(62)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 12 + 8 − 5 = 63. Its first-block partner arrhythmia4 is 63 − 48 = 15.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_arrhythmia8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(63)
        End Get
    End Property

    ''' <summary>
    ''' ICF is group position 4, so its start is 48 + 4 × 4 = 64.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICF5() As CrystalDecisions.Shared.IParameterField
        Get
            ' ICF5 to ICF8 are 64–67, while ICF1 to ICF4 are 16–19.
            Return Me.DataDefinition.ParameterFields(64)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 16 + 6 − 5 = 65.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICF6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(65)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 16 + 7 − 5 = 66.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICF7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(66)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 16 + 8 − 5 = 67. Its first-block partner ICF4 is 67 − 48 = 19.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICF8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(67)
        End Get
    End Property

    ''' <summary>
    ''' ICP is group position 5, so its start is 48 + 4 × 5 = 68.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICP5() As CrystalDecisions.Shared.IParameterField
        Get
            ' ICP5 to ICP8 are 68–71, while ICP1 to ICP4 are 20–23.
            Return Me.DataDefinition.ParameterFields(68)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 20 + 6 − 5 = 69.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICP6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(69)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 20 + 7 − 5 = 70.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICP7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(70)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 20 + 8 − 5 = 71. Its first-block partner ICP4 is 71 − 48 = 23.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ICP8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(71)
        End Get
    End Property

    ''' <summary>
    ''' SDF is group position 6, so its start is 48 + 4 × 6 = 72.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDF5() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDF5 to SDF8 are 72–75, while SDF1 to SDF4 are 24–27.
            Return Me.DataDefinition.ParameterFields(72)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 24 + 6 − 5 = 73.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDF6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(73)
        End Get
    End Property

    ''' <summary>
    ''' SDF7 is the worked example under normal5: 48 + 24 + 7 − 5 = 74.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDF7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(74)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 24 + 8 − 5 = 75. Its first-block partner SDF4 is 75 − 48 = 27.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDF8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(75)
        End Get
    End Property

    ''' <summary>
    ''' SDP is group position 7, so its start is 48 + 4 × 7 = 76.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDP5() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDP5 to SDP8 are 76–79, while SDP1 to SDP4 are 28–31.
            Return Me.DataDefinition.ParameterFields(76)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 28 + 6 − 5 = 77.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDP6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(77)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 28 + 7 − 5 = 78.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDP7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(78)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 28 + 8 − 5 = 79. This is the last second-block field whose first-block partner is
    ''' exactly 48 lower, at 31.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SDP8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(79)
        End Get
    End Property

    ''' <summary>
    ''' DF is group position 8, so its start is 48 + 4 × 8 = 80. DF1 is at 35, so the gap between
    ''' partners is 80 − 35 = 45.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DF5() As CrystalDecisions.Shared.IParameterField
        Get
            ' In this block DF follows SDP directly, with no patient fields in between, unlike the
            ' first block. DF5 to DF8 are 80–83.
            Return Me.DataDefinition.ParameterFields(80)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 32 + 6 − 5 = 81. Its first-block partner DF2 is 81 − 45 = 36.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DF6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(81)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 32 + 7 − 5 = 82. Its first-block partner DF3 is 82 − 45 = 37.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DF7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(82)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 32 + 8 − 5 = 83. Its first-block partner DF4 is 83 − 45 = 38.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DF8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(83)
        End Get
    End Property

    ''' <summary>
    ''' DP is group position 9, the last of the ten, so its start is 48 + 4 × 9 = 84.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DP5() As CrystalDecisions.Shared.IParameterField
        Get
            ' DP5 to DP8 are 84–87, while DP1 to DP4 are 39–42.
            Return Me.DataDefinition.ParameterFields(84)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 36 + 6 − 5 = 85. Its first-block partner DP2 is 85 − 45 = 40.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DP6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(85)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 36 + 7 − 5 = 86. Its first-block partner DP3 is 86 − 45 = 41.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DP7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(86)
        End Get
    End Property

    ''' <summary>
    ''' Index 48 + 36 + 8 − 5 = 87. The formula covers group positions 0 to 9 only; a position of 10
    ''' would land on 88, which belongs to 性别.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DP8() As CrystalDecisions.Shared.IParameterField
        Get
            ' Last numeric field of the second block. Text fields follow from 88.
            Return Me.DataDefinition.ParameterFields(87)
        End Get
    End Property

    ''' <summary>
    ''' The start at 88 comes from the 40 second-block slots that begin at 48: 48 + 40 = 88.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_性别() As CrystalDecisions.Shared.IParameterField
        Get
            ' Patient details run from 88 to 99 in one stretch, after the last numeric field at
            ' 87.
            Return Me.DataDefinition.ParameterFields(88)
        End Get
    End Property

    ''' <summary>
    ''' Second of the twelve patient details: 88 + 1 = 89.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_身高() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(89)
        End Get
    End Property

    ''' <summary>
    ''' Third of the run: 88 + 2 = 90.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_体重() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(90)
        End Get
    End Property

    ''' <summary>
    ''' Fourth of the run: 88 + 3 = 91.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_婚否() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(91)
        End Get
    End Property

    ''' <summary>
    ''' Fifth of the run: 88 + 4 = 92.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_住院号() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(92)
        End Get
    End Property

    ''' <summary>
    ''' Sixth of the run: 88 + 5 = 93.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_主诉() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(93)
        End Get
    End Property

    ''' <summary>
    ''' Seventh of the run: 88 + 6 = 94.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_结果() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(94)
        End Get
    End Property

    ''' <summary>
    ''' Eighth of the run: 88 + 7 = 95.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_建议() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(95)
        End Get
    End Property

    ''' <summary>
    ''' Ninth of the run: 88 + 8 = 96.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_出生年月() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(96)
        End Get
    End Property

    ''' <summary>
    ''' Tenth of the run: 88 + 9 = 97.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_申请科室() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(97)
        End Get
    End Property

    ''' <summary>
    ''' Eleventh of the run: 88 + 10 = 98.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_床号() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(98)
        End Get
    End Property

    ''' <summary>
    ''' Twelfth and last of the run: 88 + 12 − 1 = 99.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_医生建议() As CrystalDecisions.Shared.IParameterField
        Get
            ' Last of the patient details that start at 88. 餐前 follows at 100.
            Return Me.DataDefinition.ParameterFields(99)
        End Get
    End Property

    ''' <summary>
    ''' 100 is 88 + 12, the first slot after the twelve patient details.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_餐前() As CrystalDecisions.Shared.IParameterField
        Get
            ' 餐前 and 餐后 sit next to each other at 100 and 101. Keep them adjacent when editing the
            ' report.
            Return Me.DataDefinition.ParameterFields(100)
        End Get
    End Property

    ''' <summary>
    ''' Index 101. Inserting a parameter between 餐前 and 餐后 in the report would shift this getter and
    ''' every later one by one.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_餐后() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(101)
        End Get
    End Property

    ''' <summary>
    ''' From here to 107, the fields stand alone and follow no group pattern, so each index must be
    ''' checked one at a time against the report.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_功率比() As CrystalDecisions.Shared.IParameterField
        Get
            ' Follows 餐后 directly at 102.
            Return Me.DataDefinition.ParameterFields(102)
        End Get
    End Property

    ''' <summary>
    ''' There are no numbered variants of this field, unlike normal1 to normal8, so neither group
    ''' formula applies to it.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_normalWavePercent() As CrystalDecisions.Shared.IParameterField
        Get
            ' At 103, between 功率比 and ReportSubTitle.
            Return Me.DataDefinition.ParameterFields(103)
        End Get
    End Property

    ''' <summary>
    ''' Fifty-six parameters, 48 to 103, lie between the two titles.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ReportSubTitle() As CrystalDecisions.Shared.IParameterField
        Get
            ' Far from ReportTitle at 47, so the two titles are not neighbours. Adding a parameter
            ' next to either one moves every index between them.
            Return Me.DataDefinition.ParameterFields(104)
        End Get
    End Property

    ''' <summary>
    ''' Index 105, third from the end. Any parameter added before it in the report moves it to 106,
    ''' and txtDoctorSign would then point past the last field.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_txtWarningInfo() As CrystalDecisions.Shared.IParameterField
        Get
            ' At 105, between ReportSubTitle and 病人信息.
            Return Me.DataDefinition.ParameterFields(105)
        End Get
    End Property

    ''' <summary>
    ''' If 病人信息 were removed from the report, this getter would return txtDoctorSign, now at 106,
    ''' and the txtDoctorSign getter at 107 would fail past the end.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_病人信息() As CrystalDecisions.Shared.IParameterField
        Get
            ' At 106. It is separate from the single patient fields at 32–34 and 88–99.
            Return Me.DataDefinition.ParameterFields(106)
        End Get
    End Property

    ''' <summary>
    ''' A report with more than 108 parameters still loads through these getters, but fields past
    ''' 107 have no typed property here and can only be reached through
    ''' DataDefinition.ParameterFields directly.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_txtDoctorSign() As CrystalDecisions.Shared.IParameterField
        Get
            ' Highest index. The report must define at least 108 parameters, or this getter fails
            ' at run time rather than at compile time.
            Return Me.DataDefinition.ParameterFields(107)
        End Get
    End Property

End Class
