' Runs the startup and main window of a gastric-recording program. At load the form stops a second
' copy, reads the filter and signal settings from MedIni, checks a registry-linked HIS database,
' opens the USB recorder and the Access database, and adds any patient columns an older database
' lacks. When SystemCollocateRead returns True, a one-time upgrade runs and the program ends.
' Otherwise the patient grid and the field combo are filled, and an .egg file named on the command
' line is opened. Every query runs after LinkDatabase because each one uses oleDbConnection1.
' Picking a patient row copies its fields into shared p_ variables and lists that patient's
' studies, and tmLink keeps retrying the device link.
Imports System.IO
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The running copy counts itself, so a count above one means another process with the same
        ' name exists; End then stops the whole program at once.
        If System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MsgBox("该程序[" & System.Diagnostics.Process.GetCurrentProcess.ProcessName & "]已经运行了！")
            End
        End If


        ' Each later call to LinkDatabase, RefreshPatientTableInfo and inidgPatient replaces this
        ' instance with a new one.
        instclsPublic = New clsPublic()
        Call GetMedHIS()
        ' The report defaults are reset on every start: no subtitle, both flags at zero, and A4
        ' paper.
        ReportSubTitleValue = ""
        ReportiWarningInfo = 0
        ReportiRecommanded = 0
        ReportPageSize = "A4"
        SetFirParameter()
        SetSignalParameter()
        SetMainFreParameter()
        instclsPublic.SetReportParameter()
        ' A False result only brings up the notice, and the start goes on with the channels unset.
        If SystemSetup(0, 0, 0, 0, "Read") = False Then
            MessageBox.Show("检测通道还未设置，请设置检查通道！", "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' btab holds the device state shown in the status bar; tmLink refreshes it every second
        ' once the load ends.
        btab = LinkDevice()
        If btab = False Then
            tspDevice_statue.Text = "设备连接失败!"
        Else
            tspDevice_statue.Text = "设备工作正常!"
        End If

        LinkDatabase()
        ' Label2 goes on the same row as Label1, shifted right by the width of dgChild.
        Label2.Location = New Point(Label1.Location.X + dgChild.Width, Label1.Location.Y)
        Call iniDoctorInformation()

        Dim strSql As String
        Dim icolumn As Integer
        ' There is one flag per patient column the code may need to add. iStrageType is the
        ' reverse case: it is set when 年龄 is still stored as a 16-bit integer.
        Dim isexdept, izhixingdept, iregisterDate, ibedNumber, iapplyDoctor, ioutPatientNum, iID, iIsBaby, iStrageType As Boolean
        Dim istr_Type As String
        Dim bNeedUpdate As Boolean
        ''检查病人表
        strSql = "select * from patient"

        Try
            ' Only the schema is used here: FieldCount, GetName and GetFieldType come from the
            ' reader's metadata, and the reader is closed before any row is read.
            oleDbReader = instclsPublic.DataReader(oleDbConnection1, strSql)
            icolumn = oleDbReader.FieldCount
            isexdept = False
            izhixingdept = False
            iregisterDate = False
            ibedNumber = False
            iapplyDoctor = False
            ioutPatientNum = False
            iID = False
            iIsBaby = False
            iStrageType = False
            Dim icols As Integer
            ' Each column name is compared with every expected name. For example, a table that has
            ' only 申请科室 and 床号 sets isexdept and ibedNumber, and the other six columns are added
            ' below.
            For icols = 0 To icolumn - 1
                If oleDbReader.GetName(icols) = "申请科室" Then
                    isexdept = True
                End If
                If oleDbReader.GetName(icols) = "执行科室" Then
                    izhixingdept = True
                End If
                If oleDbReader.GetName(icols) = "登记日期" Then
                    iregisterDate = True
                End If
                If oleDbReader.GetName(icols) = "床号" Then
                    ibedNumber = True
                End If
                If oleDbReader.GetName(icols) = "申请医生" Then
                    iapplyDoctor = True
                End If
                If oleDbReader.GetName(icols) = "门诊号" Then
                    ioutPatientNum = True
                End If
                If oleDbReader.GetName(icols) = "ID号" Then
                    iID = True
                End If
                ' FullName gives the .NET type, so a Jet short-integer column reports
                ' System.Int16; only that exact type triggers the conversion of 年龄.
                istr_Type = oleDbReader.GetFieldType(icols).FullName
                If oleDbReader.GetName(icols) = "年龄" And istr_Type = "System.Int16" Then
                    iStrageType = True
                End If
                If oleDbReader.GetName(icols) = "是否婴幼儿" Then
                    iIsBaby = True
                End If
            Next
            ' The reader must be closed first, because an OleDb connection with an open reader
            ' refuses further commands, and each ALTER below would fail.
            oleDbReader.Close()
            bNeedUpdate = False
            If isexdept = False Then
                strSql = "alter table patient add column 申请科室 varchar(50)"
                ' bNeedUpdate depends only on the count DataExecuteNonQuery returns, so the
                ' success message follows that count rather than the schema change itself.
                If instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql) > 0 Then
                    bNeedUpdate = True
                End If
            End If
            If izhixingdept = False Then
                strSql = "alter table patient add column 执行科室 varchar(50)"
                If instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql) > 0 Then
                    bNeedUpdate = True
                End If
            End If
            If iregisterDate = False Then
                ' Date() is the Jet function for today's date, used as the default for rows added
                ' without a 登记日期.
                strSql = "alter table patient add column 登记日期 date not null default Date()"
                If instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql) > 0 Then
                    bNeedUpdate = True
                End If
            End If
            If ibedNumber = False Then
                strSql = "alter table patient add column 床号 varchar(50)"
                If instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql) > 0 Then
                    bNeedUpdate = True
                End If
            End If
            If iapplyDoctor = False Then
                strSql = "alter table patient add column 申请医生 varchar(16)"
                If instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql) > 0 Then
                    bNeedUpdate = True
                End If
            End If
            If ioutPatientNum = False Then
                strSql = "alter table patient add column 门诊号 varchar(50)"
                If instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql) > 0 Then
                    bNeedUpdate = True
                End If
            End If
            If iID = False Then
                strSql = "alter table patient add column ID号 varchar(50)"
                If instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql) > 0 Then
                    bNeedUpdate = True
                End If
            End If
            If iStrageType = True Then
                ' This changes 年龄 to text. Once converted, the loop no longer sees System.Int16,
                ' so later starts skip this statement.
                strSql = "alter table patient alter column 年龄 varchar(50)"
                If instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql) > 0 Then
                    bNeedUpdate = True
                End If
            End If
            If iIsBaby = False Then
                strSql = "alter table patient add column 是否婴幼儿 varchar(10)"
                If instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql) > 0 Then
                    bNeedUpdate = True
                End If
            End If

            If bNeedUpdate = True Then
                MsgBox("Patient数据升级成功", vbInformation)
            End If
        Catch ex As Exception
            MessageBox.Show("数据结构表插入申请科室或执行科室字段出错:" & ex.Message.ToString, "错误...")
        End Try

        Dim strTablename As String
        ' When this returns True, the upgrade ends with a restart prompt, SystemCollocateWrite and
        ' End. So the patient list below is reached only on runs that skip this block.
        If instclsPublic.SystemCollocateRead() = True Then
            ' MSysObjects is the Jet catalogue of database objects, so any row named AnalyseData
            ' means the table already exists.
            strSql = "select * from MSysObjects where name='AnalyseData'"
            oleDbReader = instclsPublic.DataReader(oleDbConnection1, strSql)
            If oleDbReader.Read = True Then
                MsgBox("AnalyseData表已存在！")
                oleDbReader.Close()
            Else
                oleDbReader.Close()
                ' Each analysis row is keyed by 操作编号; all other columns are fixed char(10) text.
                strTablename = "Create   Table   AnalyseData (操作编号  CHARACTER(30)  PRIMARY KEY,NormalB1 char(10),NormalA1 char(10),NormalB2 char(10),NormalA2 char(10),NormalB3 char(10),NormalA3 char(10),NormalB4 char(10),NormalA4 char(10),BradyB1 char(10),BradyA1 char(10),BradyB2 char(10),BradyA2 char(10),BradyB3 char(10),BradyA3 char(10),BradyB4 char(10),BradyA4 char(10),TahcyB1 char(10),TahcyA1 char(10),TahcyB2 char(10),TahcyA2 char(10),TahcyB3 char(10),TahcyA3 char(10),TahcyB4 char(10),TahcyA4 char(10),ArrhythmiaB1 char(10),ArrhythmiaA1 char(10),ArrhythmiaB2 char(10),ArrhythmiaA2 char(10),ArrhythmiaB3 char(10),ArrhythmiaA3 char(10),ArrhythmiaB4 char(10),ArrhythmiaA4 char(10),ICFB1 char(10),ICFA1 char(10),ICFB2 char(10),ICFA2 char(10),ICFB3 char(10),ICFA3 char(10),ICFB4 char(10),ICFA4 char(10),ICPB1 char(10),ICPA1 char(10),ICPB2 char(10),ICPA2 char(10),ICPB3 char(10),ICPA3 char(10),ICPB4 char(10),ICPA4 char(10),SDFB1 char(10),SDFA1 char(10),SDFB2 char(10),SDFA2 char(10),SDFB3 char(10),SDFA3 char(10),SDFB4 char(10),SDFA4 char(10),SDPB1 char(10),SDPA1 char(10),SDPB2 char(10),SDPA2 char(10),SDPB3 char(10),SDPA3 char(10),SDPB4 char(10),SDPA4 char(10),DFB1 char(10),DFA1 char(10),DFB2 char(10),DFA2 char(10),DFB3 char(10),DFA3 char(10),DFB4 char(10),DFA4 char(10),DPB1 char(10),DPA1 char(10),DPB2 char(10),DPA2 char(10),DPB3 char(10),DPA3 char(10),DPB4 char(10),DPA4 char(10),RP1 char(10),RP2 char(10),RP3 char(10),RP4 char(10))"

                Try
                    ds = New DataSet
                    ds.Clear()
                    ' The DDL statement runs through Fill: it executes and returns no rows, so ds
                    ' stays empty. An error is shown and the upgrade continues.
                    oleDbAdp = New OleDbDataAdapter(strTablename, oleDbConnection1)
                    oleDbAdp.Fill(ds, "AnalyseData")
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "数据库添加表AnalyseData出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            ' Study loses 操作名称 only when SS() returns True.
            If SS() = True Then
                strSql = "ALTER TABLE Study DROP COLUMN 操作名称"


                Try
                    ds = New DataSet
                    ds.Clear()
                    oleDbAdp = New OleDbDataAdapter(strSql, oleDbConnection1)
                    oleDbAdp.Fill(ds, "Study")
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "数据库删除Study表中操作名称字段出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
            ' This statement runs on every upgrade run, whatever type 诊断结果 has now.
            strSql = "ALTER TABLE DiagnoseReport ALTER 诊断结果 ntext"
            Try
                ds = New DataSet
                ds.Clear()
                oleDbAdp = New OleDbDataAdapter(strSql, oleDbConnection1)
                oleDbAdp.Fill(ds, "DiagnoseReport")
            Catch ex As Exception
                MessageBox.Show(ex.Message, "数据库更新字段诊断结果出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' After the notice, SystemCollocateWrite runs and End stops the process, so the user
            ' has to start the program again.
            MessageBox.Show("数据库更新完成,请重新启动系统！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            instclsPublic.SystemCollocateWrite()
            End
        End If
        Try
            ' Filling dgPatient can raise SelectionChanged, which fills the shared patient fields
            ' for the current row.
            Call RefreshPatientTableInfo()
            Call iniCmbWord("select * from patient", cmbWord)
            ' The first column name becomes the default search field. A patient query with no
            ' columns makes Items.Item(0) throw, and the catch below reports it.
            cmbWord.Text = cmbWord.Items.Item(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Call instclsPublic.ReadTJPNUMBER_TEXT(PNUMBER)
        instclsPublic.RegCreateKey()
        '查看命令行是否带参数，如果带参数就打开该参数对应的egg文件
        Dim ssCommandValue As String

        ' Command returns the whole argument text. A path with spaces arrives quoted, for example
        ' "C:\a b\x.egg", and the quotes are stripped both for the check and for the open.
        ssCommandValue = Microsoft.VisualBasic.Command()
        ' Only an existing file is opened: other arguments would stop the start with an exception.
        If File.Exists(ssCommandValue.Replace("""", "")) Then
            ssCommandValue = ssCommandValue.Replace("""", "")
            Dim View_datgaPath1 As System.IO.Stream = Nothing
            ' A file that can't be opened (locked or read-only) is reported, and the start goes on.
            Try
                ' FileMode.Open with no access argument asks for read and write access. The stream
                ' is handed to View_dataPath and is not closed in this method.
                View_datgaPath1 = New FileStream(ssCommandValue, FileMode.Open)
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
            End Try

            If Not View_datgaPath1 Is Nothing Then
                View_dataPath = View_datgaPath1
                bView_data = True
                instfrmAcquisition = New frmAcquisition()
                OpenEggFilePath = ssCommandValue
                AppendPatient = False
                ' iOpenDataType 1 marks a file opened from the command line, and 2 marks one
                ' opened from the menu in tspOpen_Click. AppendPatient and bViewRun are set only
                ' on this path.
                iOpenDataType = 1
                bViewRun = False

                OpenEggFileName = instclsPublic.GetEggFilePath(OpenEggFilePath)
                instfrmAcquisition.tspbtnSave.Enabled = True
                instfrmAcquisition.ShowDialog()
            End If
        End If
        ' The timer starts last, so its first tick comes only after the load work, including any
        ' modal acquisition window, has finished.
        tmLink.Enabled = True
    End Sub
    ''' <summary>
    ''' Sets bMedHIS when the registry names a folder whose Data\GI.mdb has a ticked Setting row
    ''' with the given code and name. A missing key, file or table, or any other error, is
    ''' swallowed, and bMedHIS keeps its previous value.
    ''' </summary>
    Private Sub GetMedHIS()
        Dim str_medhis As String
        Try
            Dim regsitry As RegisterHelper = New RegisterHelper
            ' VB strings have no escapes, so the doubled backslash reaches RegisterHelper exactly
            ' as written.
            str_medhis = regsitry.ReadRegistryValue("SOFTWARE\\MEDHIS", "StartupPath")
            If str_medhis Is Nothing = False Then
                Dim connect As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & str_medhis & "\Data\GI.mdb"
                Dim adp As OleDbDataAdapter
                Dim myconn As OleDbConnection = New OleDbConnection(connect)
                Dim ds As DataSet = New DataSet
                adp = New OleDbDataAdapter(String.Format("select * from Setting where 项目编码='{0}' and 项目名称='{1}' and 勾选项目=true", "MED00200", "胃电图仪"), myconn)
                If Not adp Is Nothing Then
                    ' Fill opens the closed connection itself and closes it again afterwards.
                    adp.Fill(ds, "Setting")
                    If Not ds Is Nothing And ds.Tables("Setting").Rows.Count > 0 Then
                        bMedHIS = True
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    '对医生操作者进行初始化
    Private Sub iniDoctorInformation()
        ' Fills two combos from the person table: 职务 医师 for doctors and 操作者 for operators, both
        ' showing 医生姓名. The method runs at load and again after frmDoctor closes, so edits to the
        ' list appear.
        Dim oledbDa1 As OleDbDataAdapter
        Dim ds As New DataSet
        If True Then
            oledbDa1 = New OleDbDataAdapter("select * from person where 职务='医师'", oleDbConnection1)
            oledbDa1.Fill(ds, "person")
            ' Each combo gets its own DataSet, so the doctor and operator lists keep separate
            ' current positions. The source is the person table itself: bound to the DataSet,
            ' Mono's ComboBox shows the DataSet's type name instead of the names.
            Me.cbdoctorName.DataSource = ds.Tables("person")
            Me.cbdoctorName.DisplayMember = "医生姓名"
        End If
        Dim ds1 As New DataSet
        If True Then
            oledbDa1 = New OleDbDataAdapter("select * from person where 职务='操作者'", oleDbConnection1)
            oledbDa1.Fill(ds1, "person")
            Me.cboptionName.DataSource = ds1.Tables("person")
            Me.cboptionName.DisplayMember = "医生姓名"
        End If
    End Sub

    '更新病人表数据集
    Public Sub RefreshPatientTableInfo()
        Dim strSql As String = ""
        strSql = ""
        instclsPublic = New clsPublic()
        ' The grid query comes from the shared iniPatientInfoSQL. The column positions read in
        ' dgPatient_SelectionChanged depend on its column order.
        strSql = iniPatientInfoSQL
        Call instclsPublic.iniDataGridView(Me.dgPatient, strSql, "patient")
    End Sub


    ''' <summary>
    ''' Lists the column names of the query's result in cmb, to choose a search field. Items are
    ''' appended without clearing, so each call adds the names again.
    ''' </summary>
    Private Sub iniCmbWord(ByVal strsql As String, ByVal cmb As System.Windows.Forms.ComboBox)
        Dim k As Integer
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, strsql)
        ' The column names come with the reader, rows or not, so an empty table lists them too.
        If oleDbReader.FieldCount > 0 Then
            Dim ncolumn = oleDbReader.FieldCount

            For k = 0 To ncolumn - 1
                cmb.Items.Add(oleDbReader.GetName(k).ToString)
            Next
            oleDbReader.Close()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Reads the file line by line in this order: ChannelNumber, a number, ChannelStatue, four
    ''' channel flags, BeforeEat, a flag and a number, AfterEat, a flag and a number, the FIR_PSD
    ''' flag, and an optional iAverageMin. Every ReadLine uses up a line even when its tag does not
    ''' match, so a missing tag shifts all later values. A missing file leaves the globals
    ''' unchanged.
    ''' </summary>
    Private Sub SetSignalParameter()
        Dim objSR As StreamReader
        Dim i As Integer
        Dim sline As String
        Dim strchannleStatue As String
        If File.Exists(System.Windows.Forms.Application.StartupPath & "/MedIni/SignalParameter") = True Then
            objSR = File.OpenText(System.Windows.Forms.Application.StartupPath & "/MedIni/SignalParameter")
            If objSR.ReadLine = "ChannelNumber" Then ChannelNumber = CInt(objSR.ReadLine)
            If objSR.ReadLine = "ChannelStatue" Then
                For i = 0 To 3
                    sline = objSR.ReadLine
                    ' Only the text true or True counts as on; any other line, including an empty
                    ' one, turns the channel off.
                    If sline = "true" Or sline = "True" Then
                        bChannelStatue(i) = True
                    Else
                        bChannelStatue(i) = False
                    End If
                Next
                If objSR.ReadLine = "BeforeEat" Then
                    strchannleStatue = objSR.ReadLine
                    If strchannleStatue = "True" Or strchannleStatue = "true" Then
                        BeforeEat.brun = True
                    Else
                        BeforeEat.brun = False
                    End If
                    BeforeEat.bacquisition = CInt(objSR.ReadLine)

                End If
                If objSR.ReadLine = "AfterEat" Then
                    strchannleStatue = objSR.ReadLine
                    If strchannleStatue = "True" Or strchannleStatue = "true" Then
                        AfterEat.brun = True
                    Else
                        AfterEat.brun = False
                    End If
                    AfterEat.bacquisition = CInt(objSR.ReadLine)
                End If
                ' CBool accepts True, False or numeric text; anything else throws, and the error
                ' goes up to Form1_Load.
                FIR_PSD_bool = CBool(objSR.ReadLine)
                ' A file that ends after the FIR_PSD line gives the 30 default; a further line
                ' sets iAverageMin instead.
                If objSR.EndOfStream = False Then
                    iAverageMin = objSR.ReadLine
                Else
                    iAverageMin = 30
                End If

            End If
            objSR.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads five lines in fixed order: filter type, window type and filter order as integers, then
    ''' the low and high limits as Single. A missing file keeps the current values.
    ''' </summary>
    Private Sub SetFirParameter()
        Dim objSR As StreamReader
        If File.Exists(System.Windows.Forms.Application.StartupPath & "/MedIni/FirParameter") = True Then
            objSR = File.OpenText(System.Windows.Forms.Application.StartupPath & "/MedIni/FirParameter")
            m_nFilterType = CInt(objSR.ReadLine)
            m_nWindowType = CInt(objSR.ReadLine)
            m_nFilterOrder = CInt(objSR.ReadLine)
            m_dblWl = CSng(objSR.ReadLine)
            m_dblWh = CSng(objSR.ReadLine)
            objSR.Close()
        End If
    End Sub

    Private Sub tspbtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnNew.Click
        Dim instfrmPatient As frmPatient
        instfrmPatient = New frmPatient()

        ' The dialog is modal, so the grid reload runs only after it closes, and a newly saved
        ' patient then appears.
        instfrmPatient.ShowDialog()
        RefreshPatientTableInfo()

    End Sub


    Private Sub tspbtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnOpen.Click
        BrowseData()
    End Sub

    Public Sub ReadPatientInformation()
        ' Lists patients newest first, by descending 病人编号.
        Dim SQLstring = "select * from Patient order by 病人编号 desc"
        Dim nums As Integer
        nums = inidgPatient(dgPatient, SQLstring, "Patient")
    End Sub

    ''' <summary>
    ''' Returns the count iniDataGridView gives back; dgPatient_SelectionChanged treats zero or less
    ''' as no studies.
    ''' </summary>
    Private Function inidgPatient(ByVal gdView As DataGridView, ByVal strSql As String, ByVal str_table As String) As Integer
        instclsPublic = New clsPublic()
        Dim icount As Integer
        icount = instclsPublic.iniDataGridView(gdView, strSql, str_table)
        Return icount
    End Function

    Private Sub LinkDatabase()
        instclsPublic = New clsPublic()

        instclsPublic.LinkAccess()

    End Sub

    Private Sub dgPatient_SelectionChanged()
        ' While the grid is bound anew, Mono raises SelectionChanged with rows but no current row.
        If dgPatient.RowCount <= 0 OrElse dgPatient.CurrentRow Is Nothing Then Exit Sub
        ' The column indexes are fixed positions in the patient query's result: 0 number, 1 name,
        ' 2 gender, 3 age, 6 birth year, 10 main status, 13 to 20 the columns the load upgrade
        ' adds.
        Dim i As Integer
        Dim nums As Integer
        i = -1
        i = dgPatient.CurrentRow.Index
        str_patientNum = dgPatient.Item(0, i).Value.ToString
        PatientID = str_patientNum

        ' Doubling quotes keeps the literal whole: a number such as AB'1 becomes AB''1. Only the
        ' two test types are listed, with the highest 操作编号 first.
        Dim strSql = "select * from Study where 病人编号='" + str_patientNum.ToString.Replace("'", "''") + "' and (操作类型='胃电图检测' or 操作类型='胃肠电检测')order by 操作编号 desc"
        nums = inidgPatient(dgChild, strSql, "Study")
        If nums <= 0 Then
            ' Without studies the text box is cleared; otherwise it keeps its text.
            RichTextBox1.Text = ""
        End If
        stpPatient.Text = " | 患者信息：" + dgPatient.Item(0, i).Value.ToString + "   " + dgPatient.Item(1, i).Value.ToString + "   " + dgPatient.Item(2, i).Value.ToString + "   " + dgPatient.Item(3, i).Value.ToString + "   " + dgPatient.Item(10, i).Value.ToString
        p_ID = dgPatient.Item(0, i).Value.ToString
        p_name = dgPatient.Item(1, i).Value.ToString
        p_gender = dgPatient.Item(2, i).Value.ToString
        p_age = dgPatient.Item(3, i).Value.ToString
        p_high = dgPatient.Item(4, i).Value.ToString
        p_bar = dgPatient.Item(5, i).Value.ToString
        p_mariage = dgPatient.Item(7, i).Value.ToString
        p_BirthYear = dgPatient.Item(6, i).Value.ToString
        ' A non-empty birth year takes precedence: p_age is recomputed by GetAge, replacing the
        ' value from column 3.
        If p_BirthYear <> "" Then
            p_age = instclsPublic.GetAge(p_BirthYear)
        End If
        p_mainStatus = dgPatient.Item(10, i).Value.ToString
        p_phone = dgPatient.Item(9, i).Value.ToString
        p_Address = dgPatient.Item(8, i).Value.ToString
        p_hospitalID = dgPatient.Item(11, i).Value.ToString
        p_remark = dgPatient.Item(12, i).Value.ToString
        p_SHENGQING = dgPatient.Item(13, i).Value.ToString
        p_ZHIXING = dgPatient.Item(14, i).Value.ToString
        p_RegisterDate = dgPatient.Item(15, i).Value.ToString
        p_BedNumber = dgPatient.Item(16, i).Value.ToString
        p_ApplyDoctor = dgPatient.Item(17, i).Value.ToString
        p_OutpatientNum = dgPatient.Item(18, i).Value.ToString
        p_IDNO = dgPatient.Item(19, i).Value.ToString
        If Not dgPatient.Item(20, i) Is Nothing Then
            p_Baby = dgPatient.Item(20, i).Value.ToString
        Else
            p_Baby = "否"
        End If
        lbPatientID.Text = "病人编号：" + dgPatient.Item(0, i).Value.ToString
        lbPatientName.Text = "病人名称：" + dgPatient.Item(1, i).Value.ToString

    End Sub
    ''' <summary>
    ''' The event handler forwards to the overload with no parameters.
    ''' </summary>
    Private Sub dgPatient_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgPatient.SelectionChanged

        dgPatient_SelectionChanged()


    End Sub
    ''' <summary>
    ''' When no device is linked, Linkdevice_FT245R is tried; on success 50 ms read and write
    ''' timeouts are set and the device is marked linked, whatever the timeout call returns. When a
    ''' device is already linked, it is reset and the result tells whether the reset returned FT_OK,
    ''' with LinkDeviceOK left True either way. An exception returns False without changing
    ''' LinkDeviceOK.
    ''' </summary>
    Public Function LinkDevice() As Boolean
        Dim ftStatus As FT_STATUS
        Try
            If LinkDeviceOK = False Then
                If Linkdevice_FT245R() = True Then
                    ftStatus = FT_SetTimeouts(FT_Handle, 50, 50)
                    If ftStatus = FT_STATUS.FT_OK Then
                    End If
                    LinkDeviceOK = True
                    Return True
                Else
                    LinkDeviceOK = False
                    Return False
                End If
            Else
                ftStatus = FT_ResetDevice(FT_Handle)
                If ftStatus = FT_STATUS.FT_OK Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Every second, while no recorder is linked, looks for one; the status label and btab follow.
    ''' A linked recorder is left alone: LinkDevice would reset it, and a recording would lose its
    ''' samples.
    ''' </summary>
    Private Sub tmLink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmLink.Tick
        If LinkDeviceOK = False Then
            btab = LinkDevice()
        Else
            ' A linked recorder is reported as working without any check.
            btab = True
        End If
        If btab = False Then
            tspDevice_statue.Text = "设备连接失败!"
        Else
            tspDevice_statue.Text = "设备工作正常!"
        End If
    End Sub

    Private Sub tspNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspNew.Click
        ' The menu item reuses the toolbar handler, which ignores both arguments.
        tspbtnNew_Click(Nothing, Nothing)
    End Sub

    Private Sub 退出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出ToolStripMenuItem.Click
        Me.Dispose()
    End Sub

    Private Sub tspDSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspDSP.Click

        ' The menu items here forward to their toolbar handlers with Nothing for both arguments.
        tspbtnDsp_Click(Nothing, Nothing)
    End Sub

    Private Sub tspRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspRun.Click
        tspbtnRundsp_Click(Nothing, Nothing)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Dim strFilePath As String
        strFilePath = Application.StartupPath + "/MEGG-4Whatsnew.txt"
        ' Process.Start opens the text file with the program the shell associates with it; a
        ' missing file throws.
        System.Diagnostics.Process.Start(strFilePath)
    End Sub

    Private Sub 关于ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于ToolStripMenuItem.Click
        Dim instAbout As About = New About
        instAbout.ShowDialog()

    End Sub

    Private Sub tspOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOpen.Click
        Dim myStream As Stream
        Dim openFileDialog1 As New OpenFileDialog()
        myStream = Nothing
        ' View_dataPath is cleared first, so a cancelled or failed open leaves no earlier stream
        ' in place.
        View_dataPath = CType(myStream, Stream)
        ' Without the FileDat folder under the startup path, the menu item does nothing.
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath + "\FileDat") = False Then Exit Sub
        openFileDialog1.InitialDirectory = System.Windows.Forms.Application.StartupPath + "\FileDat"
        openFileDialog1.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*"
        ' Index 2 selects the All files filter, so every file is shown at first.
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                myStream = openFileDialog1.OpenFile()
                If (Not (myStream Is Nothing)) Then
                    View_dataPath = myStream
                    bView_data = True
                    instfrmAcquisition = New frmAcquisition()
                    OpenEggFilePath = openFileDialog1.FileName

                    OpenEggFileName = instclsPublic.GetEggFilePath(OpenEggFilePath)
                    ' iOpenDataType 2 marks a menu open, against 1 for the command-line path in
                    ' Form1_Load.
                    iOpenDataType = 2
                    instfrmAcquisition.tspbtnSave.Enabled = True
                    instfrmAcquisition.ShowDialog()
                End If
            Catch Ex As Exception
                MessageBox.Show("Cannot read file form disk. Original error:" & Ex.Message)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (Not (myStream Is Nothing)) Then
                    ' ShowDialog is modal, so frmAcquisition has finished with the stream before
                    ' it is closed here.
                    myStream.Close()
                End If
            End Try

        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim instfrmDoctor As frmDoctor
        instfrmDoctor = New frmDoctor()
        instfrmDoctor.ShowDialog()
        ' The combos are reloaded after the dialog closes so that edited doctor and operator lists
        ' appear.
        Call iniDoctorInformation()
    End Sub

    '对cmb控件进行初始化
    Private Sub inicmbDoctorName(ByVal strsql As String, ByVal cmb As System.Windows.Forms.ComboBox)
        ' Like iniCmbWord, but the column names are added only when the query returns at least one
        ' row; the reader is closed in both cases.
        Dim k As Integer
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, strsql)
        If oleDbReader.Read Then
            Dim ncolumn = oleDbReader.FieldCount

            For k = 0 To ncolumn - 1
                cmb.Items.Add(oleDbReader.GetName(k).ToString)
            Next
        End If
        oleDbReader.Close()

    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        ' The link label starts acquisition through the toolbar handler, with Nothing for both
        ' arguments.
        tspbtnAcquisition_Click(Nothing, Nothing)
    End Sub

End Class
