' Adds or edits one row of the lib_itemclass table in a dialog. The parameterless constructor
' prepares an insert, and the id constructor loads the existing row into the controls. Both
' constructors call DDvisible before anything else, because loadItemClass depends on the Cirdd
' flag that DDvisible sets. The success button turns the radio buttons into codes and passes them
' to saveItemClass. The form closes with OK only when that save returns True, and failures appear
' as message boxes coded "01.formID.step.case".
Imports BelsaVik.Database
Imports BelsaVik.Convert
Imports BelsaVik
Imports System.Linq

Public Class FrmItemClass
    ''' <summary>
    ''' Second part of every error code this form shows, e.g. 01.25.2.3.
    ''' </summary>
    Const formID As Integer = 25
    Dim strSQL As String = ""
    ''' <summary>
    ''' Stays empty for a new record; saveItemClass uses it both to leave this record out of the
    ''' duplicate-name count and in the update's where clause.
    ''' </summary>
    Dim itemclassid As String = ""
    ''' <summary>
    ''' True only through the parameterless constructor; it chooses between insert and update in
    ''' saveItemClass.
    ''' </summary>
    Dim isNew As Boolean = False
    ''' <summary>
    ''' Filled by DDvisible from the cirpartdd parameter; loadItemClass reads the DD flag only when
    ''' this is True.
    ''' </summary>
    Dim Cirdd As Boolean
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DDvisible()
        isNew = True
    End Sub

    Sub New(ByVal itemclassid As String)

        ' This call is required by the designer.
        InitializeComponent()
        Me.itemclassid = itemclassid
        ' Add any initialization after the InitializeComponent() call.
        DDvisible()
        loadItemClass(itemclassid)

    End Sub
    Private Sub DDvisible()
        Cirdd = Parameters.getParamBool("cirpartdd")

        If Cirdd Then
            lblDD.Visible = True
            flpDD.Visible = True
        Else
            lblDD.Visible = False
            flpDD.Visible = False
        End If
    End Sub
    Private Sub loadItemClass(ByVal itemclassid As String)
        Dim dt As DataTable
        Dim db As DbExecute
        Dim str As String

        ' Single quotes are doubled so that a quote inside the id stays within the SQL literal.
        strSQL = "select itemclassname, cirmaxdaycheckout, holdflag, borlibflag, DDSTATUS, spccirtype from lib_itemclass where itemclassid='" + Replace(itemclassid, "'", "''") + "'"
        db = New DbExecute

        dt = db.GetRows(strSQL)

        If dt Is Nothing Then
            str = db.GetError
            If str <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & str, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbNewLine & getMessage("ไม่พบประเภททรัพยากร"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        With dt.Rows(0)
            txtName.Text = .Item("itemclassname").ToString
            nudMax.Value = .Item("cirmaxdaycheckout")

            ' Each flag sets both buttons of a pair, so one is always checked: "1" selects Allow,
            ' and any other value, including an empty one, selects NotAllow.
            rdbAllow.Checked = .Item("holdflag").ToString = "1"
            rdbNotAllow.Checked = .Item("holdflag").ToString <> "1"
            rbtLBAllow.Checked = .Item("borlibflag").ToString = "1"
            rbtLBNotAllow.Checked = .Item("borlibflag").ToString <> "1"
            ' When the feature is off, the DD buttons keep their designer state.
            If Cirdd Then
                rbtDDAllow.Checked = .Item("DDSTATUS").ToString = "1"
            End If
            If Cirdd Then
                rbtDDNotAllow.Checked = .Item("DDSTATUS").ToString <> "1"
            End If
            ' "1" selects reserve, "2" selects media, and anything else selects none;
            ' btnSuccess_Click maps them back the same way.
            Select Case (.Item("spccirtype").ToString)
                Case "1"
                    rbtReserve.Checked = True
                Case "2"
                    rbtmedia.Checked = True
                Case Else
                    rbtspcNone.Checked = True
            End Select
        End With

    End Sub
    Private Function saveItemClass(ByVal itemclassname As String, ByVal maxcir As Integer, _
                                    ByVal allow As String, _
                                    ByVal borlibflag As String, _
                                    ByVal DDSTATUS As String, _
                                    ByVal spccirtype As String) As Boolean
        Dim db As DbExecute
        Dim rtn As String

        Dim str As String = ""
        ' The caller trims the name, so a name of only spaces also fails here with 01.25.2.1.
        If itemclassname = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & _
                            getMessage("กรุณากรอกข้อมูลทุกช่องที่มีเครื่องหมาย *"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' When editing, the current id is excluded, so saving an unchanged name does not count as
        ' a duplicate.
        strSQL = "select count(itemclassid) from lib_itemclass where itemclassname='" & Replace(itemclassname, "'", "''") & "' "
        If Not isNew Then
            strSQL = strSQL & "and itemclassid<>'" & Replace(itemclassid, "'", "''") & "'"
        End If

        db = New DbExecute

        rtn = db.GetResult(strSQL)
        If rtn = "" Then
            str = db.GetError
            If str <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & str, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            If rtn > "0" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbNewLine & getMessage("ชื่อประเภททรัพยากร ไม่สามารถซ้ำได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        Select Case isNew
            Case True
                strSQL = "insert into lib_itemclass(itemclassid, itemclassname, cirmaxdaycheckout, holdflag,borlibflag, DDSTATUS, spccirtype ) "
                ' The new id is computed in the same statement: the largest id plus one, e.g. 7
                ' gives 8, and nvl makes the first id 1 on an empty table.
                strSQL &= "select nvl(max(itemclassid), 0)+1, '" & Replace(itemclassname, "'", "''") & "', '" & maxcir & "', '" & allow & "' , '" & borlibflag & "' , '" & DDSTATUS & "', '" & spccirtype & "' from lib_itemclass"

            Case False
                strSQL = "update lib_itemclass set itemclassname='" & Replace(itemclassname, "'", "''") & "', cirmaxdaycheckout='" & maxcir & "', holdflag='" & allow & "', borlibflag='" & borlibflag & "', DDSTATUS='" & DDSTATUS & "' , spccirtype='" & spccirtype & "' "
                strSQL &= "where itemclassid='" & Replace(itemclassid, "'", "''") & "'"
        End Select


        ' Success is judged afterwards by the error text from GetError, not by a return value.
        db.Execute(strSQL)

        str = db.GetError
        If str <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "4") & vbNewLine & str, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        If saveItemClass(txtName.Text.Trim(), Convert.ToInt32(nudMax.Value), IIf(rdbAllow.Checked = True, "1", "0").ToString(), IIf(rbtLBAllow.Checked = True, "1", "0").ToString(), IIf(rbtDDAllow.Checked = True, "1", "0").ToString(), IIf(rbtReserve.Checked = True, "1", IIf(rbtmedia.Checked = True, "2", "0")).ToString()) Then
            ' Setting DialogResult closes the modal form; when the save fails, the form stays open
            ' so the entries can be corrected.
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes without writing anything.
        DialogResult = DialogResult.Cancel
    End Sub
End Class
