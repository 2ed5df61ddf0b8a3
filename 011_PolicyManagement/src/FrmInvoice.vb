' Declares part of a designer-generated invoice form: grid columns, panels and labels declared
' WithEvents so that Handles clauses can attach to them, plus private state for template data,
' print type, open mode, a copied row and page margins.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmInvoice
    Inherits BelsaVik._inheritForm

    Private components As System.ComponentModel.IContainer

    Friend WithEvents colDisplay As DataGridViewTextBoxColumn
    Friend WithEvents ColDetail As DataGridViewTextBoxColumn
    Friend WithEvents colPart As DataGridViewTextBoxColumn
    Friend WithEvents colCheckvisible As DataGridViewCheckBoxColumn
    Friend WithEvents colName As DataGridViewTextBoxColumn
    Friend WithEvents colINVTEMPDATAID As DataGridViewTextBoxColumn
    Friend WithEvents colINVDpart As DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label15 As Label

    Private dtTemplateData As DataTable
    Private Print_type As Integer
    Private openMode As BelsaVik.OpenMode
    Private tempCopy As DataRow
    ''' <summary>
    ''' The page width and margins in pixels are Double, while the centimetre margins below are
    ''' Integer and so hold only whole values.
    ''' </summary>
    Private PaperwidthPX, mgLeftPX, mgRightPX, mgTopPX, mgBottomPX As Double
    Private PrevLabel, CurrentLabel As Label
    Private CurrentBtnPic As Button
    Private mgLeftCm, mgRightCm, mgTopCm, mgBottomCm As Integer
    Private picUser, picPass, picPath As String
End Class
