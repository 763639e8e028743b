-- The empty database Data\GI.mdb, as SQLite SQL: the database stand-in in stubs/OleDb.vb creates
-- GI.mdb from this file when GI.mdb is missing. Columns are in the order that "select *" readers
-- take them by position; the types are those the program's own DDL uses (Form1.3.vb, frmPatient.vb):
-- varchar and ntext read back as String, date as DateTime, bit as Boolean, longbinary as Byte().
-- Jet compares text without regard to case; the keys that typed text is checked against for
-- duplicates (patient and doctor numbers, department names) are declared so here too.

create table patient (
    病人编号 varchar(50) collate nocase primary key,
    病人名称 varchar(50),
    性别 varchar(10),
    年龄 varchar(50),
    身高 varchar(50),
    体重 varchar(50),
    出生年月 varchar(50),
    婚否 varchar(10),
    住址 varchar(255),
    联系方式 varchar(50),
    主要症状 varchar(255),
    住院号 varchar(50),
    备注 varchar(255),
    申请科室 varchar(50),
    执行科室 varchar(50),
    登记日期 date not null default (date('now', 'localtime')),
    床号 varchar(50),
    申请医生 varchar(16),
    门诊号 varchar(50),
    ID号 varchar(50),
    是否婴幼儿 varchar(10)
);

create table person (
    医生编号 varchar(50) collate nocase primary key,
    医生姓名 varchar(50),
    职务 varchar(50),
    联系方式 varchar(50),
    住址 varchar(255),
    工作单位 varchar(255),
    备注 varchar(255)
);

create table Department (科室编号 VARCHAR(50) PRIMARY KEY, 科室名称 VARCHAR(50) COLLATE NOCASE, 是否申请科室 BIT, 是否执行科室 BIT, 备注 VARCHAR(200));

create table study (
    病人编号 varchar(50),
    操作编号 varchar(50) primary key,
    操作类型 varchar(50),
    数据路径 varchar(255),
    医生 varchar(50),
    操作者 varchar(50),
    日期 varchar(50),
    分析 varchar(10),
    打印 varchar(10)
);

create table DiagnoseReport (
    操作编号 varchar(50),
    病人编号 varchar(50),
    病人姓名 varchar(50),
    医生姓名 varchar(50),
    诊断日期 varchar(50),
    诊断结果 ntext,
    医生建议 ntext
);

create table AnalyseData (操作编号  CHARACTER(30)  PRIMARY KEY,NormalB1 char(10),NormalA1 char(10),NormalB2 char(10),NormalA2 char(10),NormalB3 char(10),NormalA3 char(10),NormalB4 char(10),NormalA4 char(10),BradyB1 char(10),BradyA1 char(10),BradyB2 char(10),BradyA2 char(10),BradyB3 char(10),BradyA3 char(10),BradyB4 char(10),BradyA4 char(10),TahcyB1 char(10),TahcyA1 char(10),TahcyB2 char(10),TahcyA2 char(10),TahcyB3 char(10),TahcyA3 char(10),TahcyB4 char(10),TahcyA4 char(10),ArrhythmiaB1 char(10),ArrhythmiaA1 char(10),ArrhythmiaB2 char(10),ArrhythmiaA2 char(10),ArrhythmiaB3 char(10),ArrhythmiaA3 char(10),ArrhythmiaB4 char(10),ArrhythmiaA4 char(10),ICFB1 char(10),ICFA1 char(10),ICFB2 char(10),ICFA2 char(10),ICFB3 char(10),ICFA3 char(10),ICFB4 char(10),ICFA4 char(10),ICPB1 char(10),ICPA1 char(10),ICPB2 char(10),ICPA2 char(10),ICPB3 char(10),ICPA3 char(10),ICPB4 char(10),ICPA4 char(10),SDFB1 char(10),SDFA1 char(10),SDFB2 char(10),SDFA2 char(10),SDFB3 char(10),SDFA3 char(10),SDFB4 char(10),SDFA4 char(10),SDPB1 char(10),SDPA1 char(10),SDPB2 char(10),SDPA2 char(10),SDPB3 char(10),SDPA3 char(10),SDPB4 char(10),SDPA4 char(10),DFB1 char(10),DFA1 char(10),DFB2 char(10),DFA2 char(10),DFB3 char(10),DFA3 char(10),DFB4 char(10),DFA4 char(10),DPB1 char(10),DPA1 char(10),DPB2 char(10),DPA2 char(10),DPB3 char(10),DPA3 char(10),DPB4 char(10),DPA4 char(10),RP1 char(10),RP2 char(10),RP3 char(10),RP4 char(10));

create table picture (
    操作编号 varchar(50),
    通道1分析图 longbinary,
    通道2分析图 longbinary,
    通道3分析图 longbinary,
    通道4分析图 longbinary
);

create table SignalPic (
    操作编号 varchar(50),
    波形图片 longbinary
);

-- Jet's catalog as the program asks it: Type 1 with Flags 0 is a user table, matched by Name
-- whatever its case.
create view MSysObjects as
    select name collate nocase as Name, 1 as Type, 0 as Flags
    from sqlite_master where type = 'table';
