' Collects the values a user enters by hand for a serial holding, on a form built over the shared
' inherited form base. The constructor keeps the holding id, a line number and a mode in fields
' for the form's later use. SetValue reads the screen. It refuses to go on while any enabled input
' is blank. Only then does it copy the enabled enumeration and chronology entries into the En and
' Ch fields and set Level. Code that reads those fields must run after a SetValue call that passed
' validation, because a call that fails leaves them as they were.
Imports BelsaVik.WLDAO
Imports BelsaVik.DBO
Imports BelsaVik.Library
Imports BelsaVik.LibConfig
Imports BelsaVik.MARC
Imports BelsaVik.MARCFactory
Imports BelsaVik.MARCFactory.MarcList
Imports BelsaVik.Util
Imports BelsaVik.Holding
Imports System.Text.RegularExpressions

Public Class FrmManualChk
    Inherits BelsaVik._inheritForm
#Region " Declaration & Function "


#Region "Constanct"
    Const formID As Integer = 20
#End Region

#Region "Variable"
    ''' <summary>
    ''' Read from the library configuration once, when the form instance is created.
    ''' </summary>
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    Dim _holdingid As String
    Dim _line As Integer
    Dim _mode As BelsaVik.SerialMode
    Dim strSQL As String
    Dim DS As New DataSet
    Dim DA As Oracle.ManagedDataAccess.Client.OracleDataAdapter
    Dim DR As Oracle.ManagedDataAccess.Client.OracleDataReader
    Dim DT As DataTable
    Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand
    Dim Fc As New SRLFunction
    Dim sub853 As String
    Dim Chkid As Integer
    Dim Group As Integer
    Dim UnitBind As Integer
    Dim Jnumber As Integer = 0
    Dim En1, En2, En3, En4, En5, En6, En7, En8 As String
    Dim Ch1, Ch2, Ch3, Ch4, Ch5 As String
    Dim IdxFlag As Integer
    Dim subu2, subu3, subu4, subu5, subu6, subu8 As Integer
    ''' <summary>
    ''' Stays "0" until a successful SetValue call finds at least one enumeration box enabled; it is
    ''' kept as a string, not a number.
    ''' </summary>
    Dim Level As String = "0"
#End Region

#End Region

#Region "Method"

    Public Sub New(ByVal Hold As String, ByVal linenumber As Integer, ByVal mode As BelsaVik.SerialMode)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _holdingid = Hold
        _line = linenumber
        _mode = mode

        If _mode = BelsaVik.SerialMode.Add Then
        Else

        End If

    End Sub

    Function freeCic() As Boolean
        Return True
    End Function

    Private Function loadUnit(ByVal Hid As String) As Integer
        Dim c As Integer
        Return c
    End Function

    Private Sub SelectHold()

    End Sub

    ''' <summary>
    ''' Checks the inputs in a fixed order: the six enumeration boxes first, then the chronology
    ''' controls. It shows a prompt built from the caption of the first enabled input that is empty,
    ''' and stops there, so a call gives at most one message. Disabled controls are never checked
    ''' and never copied.
    ''' </summary>
    Private Sub SetValue()

        If txtEnum1.Enabled = True And txtEnum1.Text = "" Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblL1.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf txtEnum2.Enabled = True And txtEnum2.Text = "" Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblL2.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf txtEnum3.Enabled = True And txtEnum3.Text = "" Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblL3.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf txtEnum4.Enabled = True And txtEnum4.Text = "" Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblL4.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf txtEnum5.Enabled = True And txtEnum5.Text = "" Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblL5.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf txtEnum6.Enabled = True And txtEnum6.Text = "" Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblL6.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf txtChro1.Enabled = True And txtChro1.Text = "" Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblC1.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf cmbChro2.Enabled = True And cmbChro2.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblC2.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf cmbChro3.Enabled = True And cmbChro3.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblC3.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        ElseIf cmbChro4.Enabled = True And cmbChro4.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("กรุณาใส่ " & lblC4.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        Else

            ' Each enabled box overwrites Level, so Level ends as the number of the last enabled
            ' box. For example, with boxes 1 to 3 enabled and 4 to 6 disabled, Level becomes "3".
            ' The En field of a disabled box is not cleared and keeps any earlier value.
            If txtEnum1.Enabled = True Then
                En1 = txtEnum1.Text
                Level = "1"
            End If
            If txtEnum2.Enabled = True Then
                En2 = txtEnum2.Text
                Level = "2"
            End If
            If txtEnum3.Enabled = True Then
                En3 = txtEnum3.Text
                Level = "3"
            End If
            If txtEnum4.Enabled = True Then
                En4 = txtEnum4.Text
                Level = "4"
            End If
            If txtEnum5.Enabled = True Then
                En5 = txtEnum5.Text
                Level = "5"
            End If
            If txtEnum6.Enabled = True Then
                En6 = txtEnum6.Text
                Level = "6"
            End If

            ' Chronology values are copied the same way, but they leave Level unchanged.
            If txtChro1.Enabled = True Then
                Ch1 = txtChro1.Text
            End If
            If cmbChro2.Enabled = True Then
                Ch2 = cmbChro2.SelectedItem.ToString
            End If
            If cmbChro3.Enabled = True Then
                Ch3 = cmbChro3.SelectedItem.ToString
            End If
            If cmbChro4.Enabled = True Then
                Ch4 = cmbChro4.SelectedItem.ToString
            End If

        End If

    End Sub


    Private Sub SpSubField()


    End Sub

    Private Function JournalNo(ByVal strEn1 As String, ByVal strEn2 As String, ByVal strEn3 As String, ByVal strEn4 As String, ByVal strEn5 As String, ByVal strEn6 As String, ByVal strEn8 As String) As Integer
        Dim c As Integer
        Return c
    End Function


#End Region

End Class
