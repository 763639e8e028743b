Imports System
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' Typed wrapper over one Crystal report file. Every Section and Parameter property reads a slot by
''' position, so the layout and parameter order inside the .rpt file must stay in step with the
''' indexes below.
''' </summary>
Public Class CRDataAnalyseReport_16K
    Inherits ReportClass
    
    ''' <summary>
    ''' No setup of its own. All content the properties expose comes from the report definition
    ''' named by the resource properties.
    ''' </summary>
    Public Sub New()
        ' Only the ReportClass constructor runs. The class declares no fields, so every Section
        ' and Parameter property reads ReportDefinition or DataDefinition from the base class at
        ' the moment it is called, not a value captured here.
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' The base class sees a fixed bare file name. Because the setter body is empty, code that
    ''' assigns ResourceName compiles and runs without error but leaves the getter's result
    ''' unchanged.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Bare file name, kept identical to the tail of FullResourceName. The two strings must
            ' be changed together.
            Return "CRDataAnalyseReport_16K.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' All three overrides return literals and are backed by no field. Two instances of this class
    ''' therefore report identical ResourceName, NewGenerator and FullResourceName values.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Fixed at True. As with the other overrides here, assignment through the setter is
            ' ignored.
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' The empty setter drops any assigned value, so an instance cannot be redirected to another
    ''' embedded report. Pointing at a different .rpt means editing the literal returned below.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' This string must equal the namespace-qualified manifest name of the embedded .rpt,
            ' here namespace MEGG_4 plus the file name. If the file is renamed or the root
            ' namespace changes, this string and ResourceName must change with it, or the report
            ' definition cannot be found.
            Return "MEGG_4.CRDataAnalyseReport_16K.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Hidden from the property grid and never written into designer code. Each getter is a live
    ''' view into the loaded report definition, so there is nothing to persist.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As Section
        Get
            ' Sections are also read by position, in the order the report definition lists them.
            ' Section1 is always index 0 and is not looked up by section name.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    ''' <summary>
    ''' Each SectionN property reads Sections(N - 1). Section2 therefore maps to index 1, and
    ''' Section4 maps to 3.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As Section
        Get
            ' No section name is compared here. The caller gets whatever section is second in
            ' ReportDefinition.Sections when the getter runs.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    ''' <summary>
    ''' Section3 reads index 2, the middle of the five positions 0 to 4 that these section
    ''' properties cover.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As Section
        Get
            ' Nothing in this getter checks the returned Section's kind or name. A reordered
            ' report hands back a different section object without any error.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    ''' <summary>
    ''' Section4 reads index 3. With five sections defined, this is the second to last.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As Section
        Get
            ' This class does not guard the index, so a report with fewer than four sections fails
            ' on this line when Section4 is read. The constructor does not touch Sections, so
            ' nothing fails earlier.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    ''' <summary>
    ''' Section5 is the last of the section properties. A sixth section in the report has no
    ''' property here and is reachable only through ReportDefinition.Sections directly.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As Section
        Get
            ' Index 4 requires the report to define at least five sections. If a section is
            ' deleted from the .rpt, this getter fails, and the remaining sections may shift down
            ' by one.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    ''' <summary>
    ''' Every parameter property below has the same shape: a read-only getter that returns
    ''' DataDefinition.ParameterFields(n) for a literal n from 0 to 107. None has a setter, and none
    ''' stores or caches the field.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal1() As IParameterField
        Get
            ' Parameters are taken by position in the report's parameter list, not by name.
            ' ParameterFields(0) is whatever parameter the report lists first. If a parameter is
            ' inserted, removed or reordered in the .rpt, every property from that point on
            ' silently returns a different field. Values then land in the wrong box on the printed
            ' report without any error.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
    
    ''' <summary>
    ''' In the first series an index is 4 × block + digit − 1, with normal as block 0, brady 1,
    ''' tahcy 2, arrhythmia 3, ICF 4, ICP 5, SDF 6 and SDP 7. For normal2 that gives 0 + 2 − 1 = 1.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal2() As IParameterField
        Get
            ' Index 1. Each property's digit and its index differ within a block. normal2 is 1,
            ' not 2, because the blocks start at 0.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
    
    ''' <summary>
    ''' normal3 is 4 × 0 + 3 − 1 = 2.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal3() As IParameterField
        Get
            ' If this literal is edited without a matching change to the .rpt, normal3 can end up
            ' reading the same index as another property. Both properties then return the same
            ' field.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
    
    ''' <summary>
    ''' normal4 closes the first normal block at index 3. The next index, 4, belongs to brady1.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal4() As IParameterField
        Get
            ' A parameter inserted in the report between normal4 and brady1 leaves this getter
            ' correct at 3. Every brady property and every property after it would then be off by
            ' one.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
    
    ''' <summary>
    ''' brady is block 1 in the first series, so its four members read 4 × 1 + 0 through 4 × 1 + 3,
    ''' that is, 4 to 7.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady1() As IParameterField
        Get
            ' First series, blocks of four per name: normal 0-3, brady 4-7, tahcy 8-11, arrhythmia
            ' 12-15, ICF 16-19, ICP 20-23, SDF 24-27, SDP 28-31. For example, brady3 is 4 + 2 = 6.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property
    
    ''' <summary>
    ''' brady2 is 4 × 1 + 2 − 1 = 5.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property
    
    ''' <summary>
    ''' brady3 holds the third slot of block 1. Its index moves together with brady1's if the block
    ''' as a whole shifts in the report.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property
    
    ''' <summary>
    ''' brady4 is 4 × 1 + 4 − 1 = 7, the last brady index in the first series.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property
    
    ''' <summary>
    ''' tahcy is block 2, so tahcy1 is 4 × 2 + 1 − 1 = 8.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy1() As IParameterField
        Get
            ' The getter only returns the field object. It assigns no value to it and reads no
            ' value from it.
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property
    
    ''' <summary>
    ''' tahcy2 reads 9, one past tahcy1.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property
    
    ''' <summary>
    ''' tahcy3 is 8 + 3 − 1 = 10.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property
    
    ''' <summary>
    ''' tahcy4 reads 11 and ends block 2. The arrhythmia block begins right after it, at 12.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property
    
    ''' <summary>
    ''' arrhythmia is block 3 of the first series. Its members read 12 through 15.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia1() As IParameterField
        Get
            ' arrhythmia1 starts its block at 12, which is 3 blocks × 4.
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property
    
    ''' <summary>
    ''' arrhythmia2 is 12 + 2 − 1 = 13.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property
    
    ''' <summary>
    ''' arrhythmia3 is 12 + 3 − 1 = 14.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property
    
    ''' <summary>
    ''' arrhythmia4 is 4 × 3 + 4 − 1 = 15, the last index of block 3.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property
    
    ''' <summary>
    ''' ICF is block 4 and spans indexes 16 to 19.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF1() As IParameterField
        Get
            ' ICF1 starts at 16. Every name in the first series keeps the same four-wide spacing.
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property
    
    ''' <summary>
    ''' ICF2 is 16 + 1 = 17.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(17)
        End Get
    End Property
    
    ''' <summary>
    ''' ICF3 is 16 + 2 = 18.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(18)
        End Get
    End Property
    
    ''' <summary>
    ''' ICF4 is 4 × 4 + 3 = 19, the last ICF index in the first series.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(19)
        End Get
    End Property
    
    ''' <summary>
    ''' ICP is block 5, so ICP1 is 4 × 5 + 0 = 20. It takes the index directly after ICF4.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP1() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(20)
        End Get
    End Property
    
    ''' <summary>
    ''' ICP2 is 20 + 1 = 21.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(21)
        End Get
    End Property
    
    ''' <summary>
    ''' ICP3 is 20 + 2 = 22.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(22)
        End Get
    End Property
    
    ''' <summary>
    ''' ICP4 reads 23, the end of block 5.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(23)
        End Get
    End Property
    
    ''' <summary>
    ''' SDF is block 6, the seventh four-wide block counting from normal, and covers 24 to 27.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF1() As IParameterField
        Get
            ' SDF1 starts at 24. SDP1 follows at 28, closing the first series at 31.
            Return Me.DataDefinition.ParameterFields(24)
        End Get
    End Property
    
    ''' <summary>
    ''' SDF2 is 24 + 1 = 25.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(25)
        End Get
    End Property
    
    ''' <summary>
    ''' SDF3 is 24 + 2 = 26.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(26)
        End Get
    End Property
    
    ''' <summary>
    ''' SDF4 reads 27. SDP takes the next four indexes.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(27)
        End Get
    End Property
    
    ''' <summary>
    ''' SDP is block 7, the last four-wide block of the first series, so SDP1 is 4 × 7 = 28.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP1() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(28)
        End Get
    End Property
    
    ''' <summary>
    ''' SDP2 is 28 + 1 = 29.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(29)
        End Get
    End Property
    
    ''' <summary>
    ''' SDP3 is 28 + 2 = 30.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(30)
        End Get
    End Property
    
    ''' <summary>
    ''' SDP4 at 31 ends the regular four-wide run that began at 0. Indexes 32 to 34, which follow
    ''' it, are single fields, not a block.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(31)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_病人信息 is the first of three single parameters at 32, 33 and 34 that interrupt the
    ''' block pattern.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_病人信息() As IParameterField
        Get
            ' Index 32. It lies between SDP4 (31) and DF1 (35), so adding a field before it moves
            ' DF, DP and RP as well as everything from 47 onward.
            Return Me.DataDefinition.ParameterFields(32)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_病人姓名 is index 33, the second of the three single fields between SDP4 and DF1.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_病人姓名() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(33)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_操作日期 is index 34, the last single field before DF1 at 35. Removing any of 32 to 34
    ''' from the report pulls DF1 down to this position.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_操作日期() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(34)
        End Get
    End Property
    
    ''' <summary>
    ''' DF, DP and RP keep the four-wide spacing but start from base 35. An index is 35 + 4 × k +
    ''' digit − 1, with DF as k = 0, DP as k = 1 and RP as k = 2.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF1() As IParameterField
        Get
            ' DF1 does not follow SDP4 directly. Indexes 32 to 34 hold three other fields, so
            ' DF1-4 are 35-38, DP1-4 are 39-42 and RP1-4 are 43-46.
            Return Me.DataDefinition.ParameterFields(35)
        End Get
    End Property
    
    ''' <summary>
    ''' DF2 is 35 + 2 − 1 = 36.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(36)
        End Get
    End Property
    
    ''' <summary>
    ''' DF3 is 35 + 3 − 1 = 37.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(37)
        End Get
    End Property
    
    ''' <summary>
    ''' DF4 reads 38 and ends the first DF block.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(38)
        End Get
    End Property
    
    ''' <summary>
    ''' DP is k = 1 from base 35, so DP1 is 35 + 4 = 39.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP1() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(39)
        End Get
    End Property
    
    ''' <summary>
    ''' DP2 is 39 + 1 = 40.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(40)
        End Get
    End Property
    
    ''' <summary>
    ''' DP3 is 39 + 2 = 41.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(41)
        End Get
    End Property
    
    ''' <summary>
    ''' DP4 reads 42. RP1 follows at 43.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(42)
        End Get
    End Property
    
    ''' <summary>
    ''' RP is k = 2 from base 35 and covers 43 to 46. Only the first series has RP members, so RP
    ''' has no second-series counterpart anywhere in this class.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_RP1() As IParameterField
        Get
            ' RP1 starts at 43. RP4 at 46 is the last member before ReportTitle.
            Return Me.DataDefinition.ParameterFields(43)
        End Get
    End Property
    
    ''' <summary>
    ''' RP2 is 43 + 1 = 44.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_RP2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(44)
        End Get
    End Property
    
    ''' <summary>
    ''' RP3 is 43 + 2 = 45.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_RP3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(45)
        End Get
    End Property
    
    ''' <summary>
    ''' RP4 is 35 + 4 × 2 + 3 = 46.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_RP4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(46)
        End Get
    End Property
    
    ''' <summary>
    ''' Index 47 is a single field and the only parameter between the end of RP at 46 and the start
    ''' of the second series at 48.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ReportTitle() As IParameterField
        Get
            ' ReportTitle sits between the two numbered series, while ReportSubTitle is at 104.
            ' Moving either in the report's parameter list shifts every field listed after it.
            Return Me.DataDefinition.ParameterFields(47)
        End Get
    End Property
    
    ''' <summary>
    ''' In the second series the digits run from 5 to 8. For the blocks from normal through SDP the
    ''' index is 48 + 4 × block + digit − 5, using the same block numbers as the first series.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal5() As IParameterField
        Get
            ' The second numbered series does not follow on from the first. normal1 to normal4 are
            ' indexes 0 to 3, but normal5 is index 48. The 5 to 8 members sit after ReportTitle at
            ' 47, so an index cannot be worked out from the name's digit.
            Return Me.DataDefinition.ParameterFields(48)
        End Get
    End Property
    
    ''' <summary>
    ''' normal6 is 48 + 0 + 6 − 5 = 49.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(49)
        End Get
    End Property
    
    ''' <summary>
    ''' normal7 is 48 + 0 + 7 − 5 = 50.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(50)
        End Get
    End Property
    
    ''' <summary>
    ''' normal8 is 48 + 8 − 5 = 51. This is normal4's index 3 plus 48.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(51)
        End Get
    End Property
    
    ''' <summary>
    ''' brady5 is 48 + 4 × 1 + 5 − 5 = 52, the same slot as brady1 (4) shifted by 48.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady5() As IParameterField
        Get
            ' Second series, same pattern from 48: normal 48-51, brady 52-55, tahcy 56-59,
            ' arrhythmia 60-63, ICF 64-67, ICP 68-71, SDF 72-75, SDP 76-79, DF 80-83, DP 84-87. No
            ' RP members follow in this series.
            Return Me.DataDefinition.ParameterFields(52)
        End Get
    End Property
    
    ''' <summary>
    ''' brady6 reads 53, which is brady2's index 5 plus 48.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(53)
        End Get
    End Property
    
    ''' <summary>
    ''' brady7 is 48 + 4 + 2 = 54.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(54)
        End Get
    End Property
    
    ''' <summary>
    ''' brady8 reads 55, which is brady4's 7 plus 48.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(55)
        End Get
    End Property
    
    ''' <summary>
    ''' tahcy5 is 48 + 8 = 56, which is tahcy1's 8 plus 48.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy5() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(56)
        End Get
    End Property
    
    ''' <summary>
    ''' tahcy6 is 56 + 1 = 57.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(57)
        End Get
    End Property
    
    ''' <summary>
    ''' tahcy7 is 48 + 4 × 2 + 7 − 5 = 58.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(58)
        End Get
    End Property
    
    ''' <summary>
    ''' tahcy8 reads 59. The arrhythmia block of the second series starts at 60.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(59)
        End Get
    End Property
    
    ''' <summary>
    ''' arrhythmia5 to arrhythmia8 read 60 to 63.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia5() As IParameterField
        Get
            ' arrhythmia5 is 60, which is 48 + 3 × 4. The second series keeps the first series'
            ' spacing, offset by 48.
            Return Me.DataDefinition.ParameterFields(60)
        End Get
    End Property
    
    ''' <summary>
    ''' arrhythmia6 is 13 + 48 = 61.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(61)
        End Get
    End Property
    
    ''' <summary>
    ''' arrhythmia7 is 14 + 48 = 62.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(62)
        End Get
    End Property
    
    ''' <summary>
    ''' arrhythmia8 is 15 + 48 = 63, the end of second-series block 3.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(63)
        End Get
    End Property
    
    ''' <summary>
    ''' ICF5 is 16 + 48 = 64.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF5() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(64)
        End Get
    End Property
    
    ''' <summary>
    ''' ICF6 is 64 + 1 = 65.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(65)
        End Get
    End Property
    
    ''' <summary>
    ''' ICF7 is 64 + 2 = 66.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(66)
        End Get
    End Property
    
    ''' <summary>
    ''' ICF8 is 19 + 48 = 67.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(67)
        End Get
    End Property
    
    ''' <summary>
    ''' ICP5 is 20 + 48 = 68.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP5() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(68)
        End Get
    End Property
    
    ''' <summary>
    ''' ICP6 is 68 + 1 = 69.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(69)
        End Get
    End Property
    
    ''' <summary>
    ''' ICP7 is 68 + 2 = 70.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(70)
        End Get
    End Property
    
    ''' <summary>
    ''' ICP8 is 23 + 48 = 71.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(71)
        End Get
    End Property
    
    ''' <summary>
    ''' SDF5 to SDF8 read 72 to 75.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF5() As IParameterField
        Get
            ' SDF5 is 72, which is 48 + 24. This equals SDF1's index plus the 48 offset.
            Return Me.DataDefinition.ParameterFields(72)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(73)
        End Get
    End Property
    
    ''' <summary>
    ''' SDF7 is 72 + 2 = 74.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(74)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(75)
        End Get
    End Property
    
    ''' <summary>
    ''' SDP5 is 28 + 48 = 76.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP5() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(76)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(77)
        End Get
    End Property
    
    ''' <summary>
    ''' SDP7 is 76 + 2 = 78.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(78)
        End Get
    End Property
    
    ''' <summary>
    ''' SDP8 is 31 + 48 = 79. It is the last index where the plus-48 rule holds.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(79)
        End Get
    End Property
    
    ''' <summary>
    ''' In the second series DF and DP start again from base 80. For a DF member with digit d the
    ''' index is 80 + d − 5, and for a DP member it is 84 + d − 5.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF5() As IParameterField
        Get
            ' DF5 is 80, not 48 + 35. The second series has no three-field gap before DF, so the
            ' 48 offset does not hold from here on.
            Return Me.DataDefinition.ParameterFields(80)
        End Get
    End Property
    
    ''' <summary>
    ''' DF6 is 80 + 6 − 5 = 81.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(81)
        End Get
    End Property
    
    ''' <summary>
    ''' DF7 is 80 + 7 − 5 = 82.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(82)
        End Get
    End Property
    
    ''' <summary>
    ''' DF8 is 83. Its first-series counterpart DF4 is 38, so matching DF members are 45 apart, not
    ''' 48.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(83)
        End Get
    End Property
    
    ''' <summary>
    ''' DP5 to DP8 follow straight after DF8, starting at 84.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP5() As IParameterField
        Get
            ' DP5 is 84. It is the last block of the second series, ending at DP8 = 87.
            Return Me.DataDefinition.ParameterFields(84)
        End Get
    End Property
    
    ''' <summary>
    ''' DP6 is 84 + 1 = 85.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(85)
        End Get
    End Property
    
    ''' <summary>
    ''' DP7 reads 86. The plus-48 rule applied to DP3 (41) would have given 89.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(86)
        End Get
    End Property
    
    ''' <summary>
    ''' DP8 at 87 is the last numbered member. Index 88 begins the single fields.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(87)
        End Get
    End Property
    
    ''' <summary>
    ''' Each remaining property names one field and reads one fixed index. No formula applies, so
    ''' the literal in the getter is the only place that index is recorded.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_性别() As IParameterField
        Get
            ' From here to the end, single parameters occupy 88 to 107, one index each.
            ' txtDoctorSign at 107 is the last. The report therefore has to expose at least 108
            ' parameter fields, or reading a high-numbered property fails at the call.
            Return Me.DataDefinition.ParameterFields(88)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_身高 is index 89, one after Parameter_性别.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_身高() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(89)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_体重 is index 90. Inserting a parameter anywhere at or before this position in the
    ''' report shifts it to 91.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_体重() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(90)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_婚否 is index 91.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_婚否() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(91)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_住院号 is index 92.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_住院号() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(92)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_主诉 is index 93.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_主诉() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(93)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_结果 is index 94.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_结果() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(94)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_建议 is index 95. This is a different field from Parameter_医生建议 at 99.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_建议() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(95)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_出生年月 is index 96. Nothing here parses or formats it, and the field is returned as
    ''' is.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_出生年月() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(96)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_申请科室 is index 97.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_申请科室() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(97)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_床号 is index 98.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_床号() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(98)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_医生建议 reads 99 and Parameter_建议 reads 95, so the two properties return separate
    ''' fields.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_医生建议() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(99)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_餐前 at 100 and Parameter_餐后 at 101 are adjacent. Swapping their order in the report
    ''' swaps what the two properties return.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_餐前() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(100)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_餐后 is index 101.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_餐后() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(101)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_功率比 is index 102.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_功率比() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(102)
        End Get
    End Property
    
    ''' <summary>
    ''' Index 103. Although it shares the normal prefix, this field is not part of either normal
    ''' block, which are 0 to 3 and 48 to 51.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normalWavePercent() As IParameterField
        Get
            ' Index 103. Its value is whatever the caller assigns to this parameter. Nothing in
            ' this class formats or checks it.
            Return Me.DataDefinition.ParameterFields(103)
        End Get
    End Property
    
    ''' <summary>
    ''' Index 104 lies in the run of single fields that starts at 88.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ReportSubTitle() As IParameterField
        Get
            ' Index 104, separate from ReportTitle at 47. The two are not adjacent, so moving one
            ' does not move the other's index.
            Return Me.DataDefinition.ParameterFields(104)
        End Get
    End Property
    
    ''' <summary>
    ''' Index 105, the third to last of the single fields.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_txtWarningInfo() As IParameterField
        Get
            ' Index 105. Like every getter here, it returns the field object itself, and an unset
            ' value stays unset.
            Return Me.DataDefinition.ParameterFields(105)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter_申请医生 at 106 and Parameter_申请科室 at 97 are separate fields nine positions apart.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_申请医生() As IParameterField
        Get
            ' Index 106, one before txtDoctorSign. Inserting a parameter before this shifts both.
            Return Me.DataDefinition.ParameterFields(106)
        End Get
    End Property
    
    ''' <summary>
    ''' Together the properties claim every index from 0 to 107 with none skipped: 0 to 31 in
    ''' blocks, 32 to 34 single, 35 to 46 in blocks, 47 single, 48 to 87 in blocks, and 88 to 107
    ''' single.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_txtDoctorSign() As IParameterField
        Get
            ' Highest index used. A parameter appended after this in the .rpt leaves all existing
            ' indexes valid but has no property here. One inserted anywhere earlier shifts every
            ' later property.
            Return Me.DataDefinition.ParameterFields(107)
        End Get
    End Property
End Class
