Option Strict Off
Option Explicit On

'''<summary>
'''Typed data set of the analysis report: one row holding the two report pictures and the
'''doctor's signature picture.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DSImage")>  _
Public Class DSImage
    Inherits Global.System.Data.DataSet
    
    Private tableDTImage As DTImageDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTImage() As DTImageDataTable
        Get
            Return Me.tableDTImage
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DSImage"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSImage.xsd"
        Me.EnforceConstraints = true
        Me.tableDTImage = New DTImageDataTable()
        MyBase.Tables.Add(Me.tableDTImage)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable()>  _
    Public Class DTImageDataTable
        Inherits Global.System.Data.TypedTableBase(Of DTImageRow)
        
        Private column分析图1 As Global.System.Data.DataColumn
        
        Private column分析图2 As Global.System.Data.DataColumn
        
        Private column图片签名 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DTImage"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function AddDTImageRow(ByVal 分析图1() As Byte, ByVal 分析图2() As Byte, ByVal 图片签名() As Byte) As DTImageRow
            Dim rowDTImageRow As DTImageRow = CType(Me.NewRow,DTImageRow)
            Dim columnValuesArray() As Object = New Object() {分析图1, 分析图2, 图片签名}
            rowDTImageRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDTImageRow)
            Return rowDTImageRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.column分析图1 = New Global.System.Data.DataColumn("分析图1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column分析图1)
            Me.column分析图2 = New Global.System.Data.DataColumn("分析图2", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column分析图2)
            Me.column图片签名 = New Global.System.Data.DataColumn("图片签名", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column图片签名)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DTImageRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DTImageRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class DTImageRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
