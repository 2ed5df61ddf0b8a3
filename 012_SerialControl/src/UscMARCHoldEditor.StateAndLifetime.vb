' Holds the editor control's per-instance state: leader and 008 templates, a dataset, helper
' objects and status flags, plus construction and disposal.
Imports BelsaVik.Library

Partial Public Class UscMARCHoldEditor
    Inherits System.Windows.Forms.UserControl
    Implements BelsaVik.itfMarcHoldEditor

    'Required by the Windows Form Designer

    Private DefaultLdr As String = "00000ny###2200000###4500"
    ''' <summary>
    ''' Built once per instance at creation; the en-US culture keeps yyMMdd in Gregorian digits, and
    ''' the same date appears at both ends.
    ''' </summary>
    Private Defult008 As String = Now.ToString("yyMMdd", New System.Globalization.CultureInfo("en-US")) & "4p####0###4001uutha0" & Now.ToString("yyMMdd", New System.Globalization.CultureInfo("en-US"))
    Dim SubfieldCode As String = LibConfig.SubfieldCode
    Dim selectedItem As New DataGridViewRow
    Dim isSave As Boolean = True
    Dim isStart As Boolean = False
    Dim isOK As Boolean = False
    Dim _verify As New VerifyHTag
    Dim Fc As New SRLFunction
    Dim DS As New DataSet
    Dim _marc As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not on finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base disposal run even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
