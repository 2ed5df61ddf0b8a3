' Declares the designer-side half of a partial form that inherits the BelsaVik base form and
' implements ItfAcquisition, holding seven grid text-box columns, a panel, four integers and two
' user controls.
Imports BelsaVik

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSuggestion
    Inherits BelsaVik._inheritForm
    Implements ItfAcquisition

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets these columns' events be handled with Handles clauses elsewhere in the
    ''' class.
    ''' </summary>
    Friend WithEvents Colquantity As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPRICE As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunitname As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colupid As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSUGGESTUSERID As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collangcode As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coluser As Windows.Forms.DataGridViewTextBoxColumn

    Dim _parentPanel As Windows.Forms.Panel

    ''' <summary>
    ''' Dim at class level makes these private, and they start at zero until assigned.
    ''' </summary>
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer

    ''' <summary>
    ''' Both start as Nothing until assigned.
    ''' </summary>
    Dim objUcNoACQ As UserControl
    Dim objSug As UserControl

End Class
