' Loads list-builder field and condition metadata from Oracle with bind variables, runs
' caller-supplied SQL into a DataTable, and converts a nested control's position to screen
' coordinates. getField and getCond each build a query in the shared strSQL field and run it
' through DbExecute. On a reported error they show a message coded "11.13.n.1" and return Nothing;
' otherwise they map rows into Field or Cond lists kept in dtAllField and dtAllCond.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class clsListDialog
    Private Const formID As Integer = 13
    ''' <summary>
    ''' Overwritten by each getField and getCond call; the parameter of getDataFromSQL shadows it.
    ''' </summary>
    Private strSQL As String
    Private dtAllField As List(Of Field)
    Private dtAllCond As List(Of Cond)

    ''' <summary>
    ''' Accepts any number of table names and returns their fields sorted case-insensitively by
    ''' listfieldname.
    ''' </summary>
    Public Function getField(ParamArray table() As String) As List(Of Field)
        Dim paramNames As New List(Of String)
        Dim params As New List(Of SQLParam)
        For i As Integer = 0 To table.Length - 1
            ' One bind variable per table name, so two tables give "in (:T0, :T1)".
            paramNames.Add(":T" & i)
            params.Add(New SQLParam(":T" & i, table(i), OracleDbType.Varchar2, 100))
        Next
        ' An empty IN () list is invalid SQL, so a placeholder keeps the statement parseable when
        ' no tables are passed.
        If paramNames.Count = 0 Then paramNames.Add("''")

        strSQL = "select listfieldname, fieldid, fieldsql "
        strSQL &= "from lib_crlfield a, lib_crltable b "
        strSQL &= "where a.tableid=b.tableid and b.tablename in (" & String.Join(", ", paramNames) & ") "
        strSQL &= "order by lower(listfieldname)"

        Dim objDB = New DbExecute
        Dim dt = objDB.GetRows(strSQL, params.ToArray())
        If dt Is Nothing Then
            Dim strError = objDB.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 1, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If
        ' Field(Of T) needs the exact column type, so fieldid must arrive as Decimal, and a null
        ' in fieldid makes this cast throw.
        dtAllField = (From row In dt Select New Field With {.listFieldName = row.Field(Of String)("listfieldname"), .fieldID = row.Field(Of Decimal)("fieldid"), .fieldSQL = row.Field(Of String)("fieldsql")}).ToList
        Return dtAllField
    End Function

    ''' <summary>
    ''' The field id is taken as text and bound as Varchar2.
    ''' </summary>
    Public Function getCond(fieldid As String) As List(Of Cond)
        strSQL = "select a.condtid, condtsymbol, a.condtvalue2, fieldid "
        strSQL &= "from lib_crlcondition a, lib_crllinkcond b "
        strSQL &= "where a.condtid=b.condtid and fieldid=:FieldID "

        Dim objDB = New DbExecute
        Dim dt = objDB.GetRows(strSQL, New SQLParam(":FieldID", fieldid, OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim strError = objDB.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 2, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If
        ' condtid and condtvalue2 are read as Short and fieldid as Decimal; any other column type
        ' throws here.
        dtAllCond = (From row In dt Select New Cond With {.condID = row.Field(Of Short)("condtid"), .condSymbol = row.Field(Of String)("condtsymbol"), .condValue2 = row.Field(Of Short)("condtvalue2"), .fieldID = row.Field(Of Decimal)("fieldid")}).ToList
        Return dtAllCond
    End Function

    Public Function getDataFromSQL(strSQL As String) As DataTable
        Dim objDB = New DbExecute
        Dim dt = objDB.GetRows(strSQL)
        ' On failure this still returns Nothing after the message, so callers must check the
        ' result.
        If dt Is Nothing Then
            Dim strError = objDB.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", formID, 3, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        Return dt
    End Function

    ''' <summary>
    ''' For a control at (10,5) inside a panel at (20,30) with x=y=0, the loop adds (20,30), giving
    ''' the form's client point (30,35) in screen coordinates.
    ''' </summary>
    Public Function Offset(ByVal formObj As Form, ByVal controlObj As Control, ByVal x As Integer, ByVal y As Integer) As Point
        Dim parentControl As Control = controlObj.Parent
        ' Location is relative to the immediate parent, so offsets of every container up to the
        ' form are summed; controlObj must sit inside a form.
        Do Until parentControl Is controlObj.FindForm()
            x += parentControl.Location.X
            y += parentControl.Location.Y
            parentControl = parentControl.Parent
        Loop
        ' Converts through formObj's client area, so formObj must be the form holding controlObj.
        Dim p As Point = formObj.PointToScreen(controlObj.Location)
        p.Offset(x, y)
        Return p
    End Function
End Class
