Option Explicit On
Option Strict On

Imports NORVILOR.BelsaVik
Imports System.Data.OleDb
Imports DGVPrinterHelper
Imports System.Drawing.Printing

Partial Public Class FrmPOCirRD

    Inherits _inheritForm

#Region "Windows Form Designer generated code "

#End Region
End Class
