' Exposes a Crystal Reports document embedded in the assembly as a strongly typed report object,
' so callers can reach its sections and parameter fields through named properties instead of raw
' positions. The three overridden properties give the report engine fixed resource names and a
' generator flag, and they ignore any attempt to set them. Every other property is a read-only
' view that indexes into the loaded definition: five sections at positions 0 to 4, and 107
' parameter fields at positions 0 to 106. Nothing is cached, so each read goes back to
' ReportDefinition or DataDefinition. The mapping holds only while the .rpt keeps that same order.
Imports System.ComponentModel

''' <summary>
''' The class declares no fields and no constructor of its own. Every member below reads state owned
''' by the inherited ReportClass, so an instance can do no more than the .rpt resource named below
''' provides.
''' </summary>
Public Class CRDataAnalyseReport_evvelor
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Short file name of the embedded report. The getter always returns the same literal and the
    ''' setter discards its argument, so assigning another name has no effect. Renaming the .rpt
    ''' means editing this literal and FullResourceName together.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must stay equal to the file part of FullResourceName; the two literals differ only
            ' by the "MEGG_4." prefix.
            Return "CRDataAnalyseReport_evvelor.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The base class always reads True here. The empty setter means the flag cannot be switched
    ''' off at run time.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Constant, not configuration: nothing in this class stores a different value to
            ' return.
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Full manifest resource name of the report: the prefix "MEGG_4." followed by the file name
    ''' from ResourceName. This is the form VB gives embedded resources, root namespace then file
    ''' name. If the root namespace or the file name changes, this string has to follow it.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' Compared as exact text, so any mismatch with the embedded resource's name means the
            ' report definition cannot be located.
            Return "MEGG_4.CRDataAnalyseReport_evvelor.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps each section accessor out of the designer's property grid.
    ''' DesignerSerializationVisibility.Hidden stops the designer from writing it into generated
    ''' code. The value is read live from the loaded definition, so there is nothing for the
    ''' designer to persist.
    ''' </summary>
    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section1 maps to position 0 of the Sections collection. The lookup is by position
            ' only; the section's own name is never compared with the property name.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Each SectionN reads position N − 1, so Section2 reads 1 and Section5 reads 4.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section4 reads position 3. Reordering, adding or removing a section in the report
            ' design shifts which Section object each of these properties returns.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section5 at position 4 is the highest section index used, so these accessors assume
            ' the report defines at least five sections.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    ''' <summary>
    ''' Every parameter accessor follows one pattern: it returns the IParameterField at a fixed
    ''' position in DataDefinition.ParameterFields. It carries the same designer attributes as the
    ''' section accessors. The property name is never checked against the field's own name, so
    ''' inserting or deleting a parameter in the .rpt shifts every later index.
    ''' </summary>
    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal1() As CrystalDecisions.Shared.IParameterField
        Get
            ' normal1 is position 0. Positions 0 to 31 hold eight groups of four in the order
            ' normal, brady, tahcy, arrhythmia, ICF, ICP, SDF, SDP. Counting groups from 0, member
            ' k (1 to 4) of group g sits at 4 × g + k − 1.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal2() As CrystalDecisions.Shared.IParameterField
        Get
            ' normal2 → 4 × 0 + 2 − 1 = 1.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal4() As CrystalDecisions.Shared.IParameterField
        Get
            ' normal4 at 3 ends the first group. The next position starts brady, not normal5,
            ' which appears much later at 48.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady1() As CrystalDecisions.Shared.IParameterField
        Get
            ' brady1 is group 1, so 4 × 1 + 1 − 1 = 4.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady4() As CrystalDecisions.Shared.IParameterField
        Get
            ' brady4 → 4 × 1 + 4 − 1 = 7.
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy1() As CrystalDecisions.Shared.IParameterField
        Get
            ' tahcy1 is group 2 → 8.
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy4() As CrystalDecisions.Shared.IParameterField
        Get
            ' tahcy4 → 4 × 2 + 3 = 11.
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia1() As CrystalDecisions.Shared.IParameterField
        Get
            ' arrhythmia1 is group 3 → 12.
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF1() As CrystalDecisions.Shared.IParameterField
        Get
            ' ICF1 is group 4 → 16.
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(17)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(18)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF4() As CrystalDecisions.Shared.IParameterField
        Get
            ' ICF4 → 19.
            Return Me.DataDefinition.ParameterFields(19)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP1() As CrystalDecisions.Shared.IParameterField
        Get
            ' ICP1 is group 5 → 20.
            Return Me.DataDefinition.ParameterFields(20)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(21)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(22)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(23)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF1() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDF1 is group 6 → 24.
            Return Me.DataDefinition.ParameterFields(24)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(25)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(26)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(27)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP1() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDP1 is group 7 → 28.
            Return Me.DataDefinition.ParameterFields(28)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(29)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(30)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP4() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDP4 at 4 × 7 + 3 = 31 closes the first run of groups. Position 32 breaks the
            ' pattern with three single fields.
            Return Me.DataDefinition.ParameterFields(31)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_病人编号() As CrystalDecisions.Shared.IParameterField
        Get
            ' 病人编号 at 32 is the first of three single fields, at 32, 33 and 34.
            Return Me.DataDefinition.ParameterFields(32)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_病人姓名() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(33)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_操作日期() As CrystalDecisions.Shared.IParameterField
        Get
            ' 操作日期 at 34 is the last of the three singles. The numbered groups resume at 35.
            Return Me.DataDefinition.ParameterFields(34)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF1() As CrystalDecisions.Shared.IParameterField
        Get
            ' DF1 to DF4 sit at 35 to 38, DP1 to DP4 at 39 to 42, and RP1 to RP4 at 43 to 46. The
            ' three singles shift these by three, so DF1 is 35 rather than the 32 the group
            ' formula alone would give.
            Return Me.DataDefinition.ParameterFields(35)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(36)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(37)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF4() As CrystalDecisions.Shared.IParameterField
        Get
            ' DF4 → 35 + 3 = 38.
            Return Me.DataDefinition.ParameterFields(38)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP1() As CrystalDecisions.Shared.IParameterField
        Get
            ' DP1 → 39, four past DF1.
            Return Me.DataDefinition.ParameterFields(39)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(40)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(41)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP4() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(42)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_RP1() As CrystalDecisions.Shared.IParameterField
        Get
            ' RP1 → 43. RP has only members 1 to 4 in this class; there are no RP5 to RP8
            ' accessors, unlike DF and DP.
            Return Me.DataDefinition.ParameterFields(43)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_RP2() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(44)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_RP3() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(45)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_RP4() As CrystalDecisions.Shared.IParameterField
        Get
            ' RP4 at 46 is the last numbered field of the first half.
            Return Me.DataDefinition.ParameterFields(46)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ReportTitle() As CrystalDecisions.Shared.IParameterField
        Get
            ' ReportTitle at 47 is a single field that separates the members 1 to 4 from the
            ' members 5 to 8.
            Return Me.DataDefinition.ParameterFields(47)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal5() As CrystalDecisions.Shared.IParameterField
        Get
            ' normal5 at 48 opens the second half. It repeats the order normal, brady, tahcy,
            ' arrhythmia, ICF, ICP, SDF, SDP, DF, DP, with no singles in between. Member k (5 to
            ' 8) of group g is at 48 + 4 × g + k − 5. For example, DP8 is g = 9, k = 8, giving 48
            ' + 36 + 3 = 87.
            Return Me.DataDefinition.ParameterFields(48)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(49)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(50)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normal8() As CrystalDecisions.Shared.IParameterField
        Get
            ' normal8 → 48 + 0 + 3 = 51.
            Return Me.DataDefinition.ParameterFields(51)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady5() As CrystalDecisions.Shared.IParameterField
        Get
            ' brady5 is group 1 of the second half → 48 + 4 = 52.
            Return Me.DataDefinition.ParameterFields(52)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(53)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(54)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_brady8() As CrystalDecisions.Shared.IParameterField
        Get
            ' brady8 → 52 + 3 = 55.
            Return Me.DataDefinition.ParameterFields(55)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy5() As CrystalDecisions.Shared.IParameterField
        Get
            ' tahcy5 → 48 + 8 = 56.
            Return Me.DataDefinition.ParameterFields(56)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(57)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(58)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_tahcy8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(59)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia5() As CrystalDecisions.Shared.IParameterField
        Get
            ' arrhythmia5 → 48 + 12 = 60.
            Return Me.DataDefinition.ParameterFields(60)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(61)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(62)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_arrhythmia8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(63)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF5() As CrystalDecisions.Shared.IParameterField
        Get
            ' ICF5 → 48 + 16 = 64.
            Return Me.DataDefinition.ParameterFields(64)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(65)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(66)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICF8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(67)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP5() As CrystalDecisions.Shared.IParameterField
        Get
            ' ICP5 → 48 + 20 = 68.
            Return Me.DataDefinition.ParameterFields(68)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(69)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(70)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ICP8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(71)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF5() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDF5 → 48 + 24 = 72.
            Return Me.DataDefinition.ParameterFields(72)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(73)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(74)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDF8() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(75)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP5() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDP5 → 48 + 28 = 76.
            Return Me.DataDefinition.ParameterFields(76)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(77)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(78)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SDP8() As CrystalDecisions.Shared.IParameterField
        Get
            ' SDP8 at 79. In this half, DF follows SDP directly at 80. In the first half, three
            ' singles sat between SDP4 and DF1.
            Return Me.DataDefinition.ParameterFields(79)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF5() As CrystalDecisions.Shared.IParameterField
        Get
            ' DF5 is group 8 → 48 + 32 = 80.
            Return Me.DataDefinition.ParameterFields(80)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(81)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(82)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DF8() As CrystalDecisions.Shared.IParameterField
        Get
            ' DF8 → 80 + 3 = 83.
            Return Me.DataDefinition.ParameterFields(83)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP5() As CrystalDecisions.Shared.IParameterField
        Get
            ' DP5 is group 9 → 48 + 36 = 84.
            Return Me.DataDefinition.ParameterFields(84)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP6() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(85)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP7() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(86)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DP8() As CrystalDecisions.Shared.IParameterField
        Get
            ' DP8 at 87 is the last numbered-group field. Everything from 88 on is a single field.
            Return Me.DataDefinition.ParameterFields(87)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_性别() As CrystalDecisions.Shared.IParameterField
        Get
            ' 性别 at 88 begins a run of fifteen single fields that ends at 功率比 on 102.
            Return Me.DataDefinition.ParameterFields(88)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_身高() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(89)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_体重() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(90)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_婚否() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(91)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_住院号() As CrystalDecisions.Shared.IParameterField
        Get
            ' 住院号 → 88 + 4 = 92.
            Return Me.DataDefinition.ParameterFields(92)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_主诉() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(93)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_结果() As CrystalDecisions.Shared.IParameterField
        Get
            ' 结果 at 94 and 建议 at 95 are adjacent positions, so their order in the .rpt must not be
            ' swapped without swapping these indexes too.
            Return Me.DataDefinition.ParameterFields(94)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_建议() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(95)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_出生年月() As CrystalDecisions.Shared.IParameterField
        Get
            ' 出生年月 → 96.
            Return Me.DataDefinition.ParameterFields(96)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_申请科室() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(97)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_床号() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(98)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_医生建议() As CrystalDecisions.Shared.IParameterField
        Get
            ' 医生建议 at 99 is a separate field from 建议 at 95.
            Return Me.DataDefinition.ParameterFields(99)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_餐前() As CrystalDecisions.Shared.IParameterField
        Get
            ' 餐前 at 100 and 餐后 at 101 are consecutive.
            Return Me.DataDefinition.ParameterFields(100)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_餐后() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(101)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_功率比() As CrystalDecisions.Shared.IParameterField
        Get
            ' 功率比 at 102 is the last of the fifteen singles.
            Return Me.DataDefinition.ParameterFields(102)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_normalWavePercent() As CrystalDecisions.Shared.IParameterField
        Get
            ' normalWavePercent at 103 is the first of four trailing single fields.
            Return Me.DataDefinition.ParameterFields(103)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ReportSubTitle() As CrystalDecisions.Shared.IParameterField
        Get
            ' ReportSubTitle at 104 is not adjacent to ReportTitle at 47, so the two titles cannot
            ' be read as a pair by consecutive index.
            Return Me.DataDefinition.ParameterFields(104)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_txtWarningInfo() As CrystalDecisions.Shared.IParameterField
        Get
            ' txtWarningInfo → 105.
            Return Me.DataDefinition.ParameterFields(105)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_txtDoctorSign() As CrystalDecisions.Shared.IParameterField
        Get
            ' txtDoctorSign at 106 is the highest index used, so this class assumes the report
            ' defines at least 107 parameter fields, one for each accessor from 0 to 106.
            Return Me.DataDefinition.ParameterFields(106)
        End Get
    End Property

End Class
