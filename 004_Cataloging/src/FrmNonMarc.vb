' Declares the designer-generated form FrmNonMarc, which inherits _inheritForm and cannot itself
' be inherited, along with the WithEvents grid columns whose events it can handle and its private
' lookup state. Columns are grouped by prefix (Pb, Ed, Ph, Nt, Sj). Most groups follow one layout:
' a check box column, data text columns, Edit and Del image columns, then an All text column.
Imports BelsaVik.Catdata
Imports BelsaVik.Util
Imports BelsaVik.SysData
Imports BelsaVik.Control

''' <summary>
''' 非書目資料
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class FrmNonMarc
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Pb group has no check box column among these fields, but it keeps the Edit and Del image
    ''' columns and the closing All text column.
    ''' </summary>
    Friend WithEvents ColPbPublisher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPbYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPbEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColPbDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColPbAll As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColEdName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColEdDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColEdAll As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPhChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColPhPage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPhSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPhDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPhEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColPhDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColPhAll As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNtChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNtName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNtType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNtEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColNtDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColNtAll As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' dgvSubject is the only grid control declared here. The Sj columns after it add Sub, Time,
    ''' Geo and Type text columns to the usual layout.
    ''' </summary>
    Friend WithEvents dgvSubject As System.Windows.Forms.DataGridView
    Friend WithEvents ColSjChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColSjName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjSub As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjGeo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSjEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSjDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColSjAll As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' ColSjMARC comes after ColSjAll, so it is the only column in any group that is declared after
    ''' its All column.
    ''' </summary>
    Friend WithEvents ColSjMARC As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Const formID As Integer = 35

    ''' <summary>
    ''' Maps each string key to a list of strings. Like the fields below it, it is Nothing until
    ''' assigned.
    ''' </summary>
    Private marcDict As Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' This one statement declares four separate Dictionary(Of String, String) fields, and each is
    ''' Nothing until it gets its own instance.
    ''' </summary>
    Private authorType, subjectType, noteType, isnType As Dictionary(Of String, String)
    ''' <summary>
    ''' The namespace is written CatData here and Catdata in the import. Visual Basic names are
    ''' case-insensitive, so both refer to the same namespace.
    ''' </summary>
    Private _dtLang As BelsaVik.CatData.LanguageDataTable

End Class
