' Declares part of the frmFastAcqNew form, which inherits BelsaVik._inheritForm, with the
' designer's component container and private per-instance fields: one integer and three
' DataTables. Option Explicit and Option Strict make every variable need a declaration and rule
' out implicit narrowing conversions and late binding throughout the file.
Option Explicit On
Option Strict On

Imports BelsaVik.Database
Imports BelsaVik.Commons
Imports App = BelsaVik.AppSetting
Imports Common = BelsaVik.CommonShared
Imports System.ComponentModel

Imports System.ServiceModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFastAcqNew
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    '----------------------------------------------------------------'
    'OJECT บูรณาการ AUG 2022
    '----------------------------------------------------------------'
    Private flagid As Integer

    '-------------------------DB , Table , ค่าDefault--------------------'
    Private dtShowCol As DataTable

    '--------------------------------------------------------------------------------'
    'เพื่อประกาศเงื่อนไขให้กับ lGetBlank
    '--------------------------------------------------------------------------------'

    '--------------------------------------------------------------------------'
    'พวก Sort ที่ดึงมาจาก ModalAcq
    '--------------------------------------------------------------------------'

    '------------------------------------------------------------------'
    ''--------------------เพิ้มตัวแปรเก็บค่า---------------------------'
    Private _adddt As DataTable

    ''' <summary>
    ''' Like the other DataTable fields, this starts as Nothing until assigned, so any code that
    ''' reads its rows must check for Nothing first.
    ''' </summary>
    Private _dtRecord As DataTable
End Class
