' A user control that shows one serial check-in record as a cell. The constructor stores a holding
' id and line number, and SetDrow supplies the record's DataRow. When the control loads, LoadData
' reads that holding line's subfield string from LIB_SRLTAGLIST. It then builds chronology and
' enumeration captions, a status-and-date caption and a note indicator, and picks the fore colour
' from checkstatus. SetDrow must be assigned before the Load event fires, and GetChro and GetEnum
' return empty strings until then.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Public Class CheckinCell

#Region "ชื่อตัวแปร"

    ''' <summary>
    ''' Hold and Line are the key values used to look up the subfield string in LoadData, and are
    ''' set only by the constructor.
    ''' </summary>
    Dim Hold As String
    Dim Line As Integer
    Dim Drow As DataRow

#End Region

#Region "การแสดงผล ของตัวแปร"

    ''' <summary>
    ''' Stores the caller's row by reference; LoadData, GetCheckin and the captions all read from
    ''' it.
    ''' </summary>
    Public WriteOnly Property SetDrow() As DataRow
        Set(ByVal value As DataRow)
            Drow = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the checkinid column straight from the stored row, so it needs SetDrow to have been
    ''' called first.
    ''' </summary>
    ReadOnly Property GetCheckin() As String
        Get
            Return Drow.Item("checkinid").ToString
        End Get
    End Property
    Dim Chros As String = ""

    ''' <summary>
    ''' Holds the chronology text that LoadData builds, so it is empty before the control has
    ''' loaded.
    ''' </summary>
    ReadOnly Property GetChro() As String
        Get
            Return Chros
        End Get
    End Property
    Dim Enums As String = ""
    ReadOnly Property GetEnum() As String
        Get
            Return Enums
        End Get
    End Property
    Dim Status As String = ""
    Dim Notes As String = ""
#End Region

#Region "การเลือกติ้กถูก"
    ''' <summary>
    ''' Mirrors the check box directly, so reading or writing it needs no loaded data.
    ''' </summary>
    Public Property Selects() As Boolean
        Get
            Return ckbCheck.Checked
        End Get
        Set(ByVal value As Boolean)
            ckbCheck.Checked = value
        End Set
    End Property
#End Region

#Region "ตัวแปร การคิวรีsql ที่ใช้ใน function load data"
    Dim strSQL As String
    Dim SrlDS As New DataSet
    Dim DA As OracleDataAdapter
    Dim Comm As OracleCommand
    Dim DR As OracleDataReader
    Dim FC As New SRLFunction
#End Region

#Region "ตัวแปร เก็บค่าสี"
    Private Color28 As System.Drawing.Color
    Private Color29 As System.Drawing.Color
    Private Color30 As System.Drawing.Color
    Private Color31 As System.Drawing.Color
    Private Color41 As System.Drawing.Color

    Private Color46 As System.Drawing.Color
    Private Color47 As System.Drawing.Color
    Private Color48 As System.Drawing.Color
    Private Color49 As System.Drawing.Color


    Private Color57 As System.Drawing.Color
#End Region

    ''' <summary>
    ''' Calls InitializeComponent before anything else, so the designer controls exist before Load
    ''' runs LoadData.
    ''' </summary>
    Public Sub New(Hold As String, Line As Integer)
            ' This call is required by the designer.
            InitializeComponent()
            Me.Hold = Hold
            Me.Line = Line
            ' Add any initialization after the InitializeComponent() call.

        End Sub


#Region "Load Data ของ control"
    ''' <summary>
    ''' Works from the stored row and appends into Chros, Status, Enums and Notes with &amp;=, so
    ''' the captions are correct only when it runs once per control, which the Load handler
    ''' provides.
    ''' </summary>
    Private Sub LoadData()

        Dim datapic, dateexp As String
        Dim subf As String = ""
        Dim temp As DataRow = Drow
        datapic = ""
        dateexp = ""
        
        ' For checkstatus 29, 46 and 48 only the receive date is formatted; for every other status
        ' only the expected date is. An empty column leaves its string empty, and the status
        ' caption then has nothing after its line break.
        Select Case temp.Item("checkstatus").ToString
            Case "29", "46", "48"
                If temp.Item("receivedate").ToString <> "" Then
                    datapic = Format(CDate(FC.dFormat(temp.Item("receivedate").ToString)), "d MMM yyyy")
                End If
            Case Else
                If temp.Item("expectdate").ToString <> "" Then
                    dateexp = Format(CDate(FC.dFormat(temp.Item("expectdate").ToString)), "d MMM yyyy")
                End If
        End Select

        ' Named bind variables keep the holding id and line number out of the SQL text.
        strSQL = "select subfield from LIB_SRLTAGLIST where holdingid=:holdingid and linenumber=:linenumber"

        Dim db As DbExecute
        db = New DbExecute
        db.OpenConn()
        Try
        '1.create command
        Comm = New OracleCommand(strSQL, db.Conn)
        ' With BindByName set, the parameters match :holdingid and :linenumber by name instead of
        ' by the order they were added.
        Comm.BindByName = True
        Comm.Parameters.Add(New OracleParameter("holdingid", Hold))
        Comm.Parameters.Add(New OracleParameter("linenumber", Line))
        '2.create datareader and execute
        DR = Comm.ExecuteReader
        ' Reads the first returned row and takes its subfield column as the source of the level
        ' labels used below.
        DR.Read()
        subf = DR("subfield").ToString()

        Finally
            ' The command is disposed and the connection closed even when the query or the read
            ' throws.
            If Comm IsNot Nothing Then Comm.Dispose()
            db.CloseConn()
        End Try

        '| Chro= ค่าตกสำรวจตามค่าที่ใส่เพื่อแสดง
        Select Case temp.Item("ch1").ToString
            ' A value of "0" drops that level entirely, with no separator and no label.
            Case "0"

            Case Else
                ' Character code 31 followed by a letter marks a subfield. When subfield i is
                ' present, its extracted text with parentheses removed is placed in front of the
                ' ch1 value.
                If subf.IndexOf(ChrW(31) & "i") <> -1 Then
                    Chros &= FC.subSymbol(FC.SplitSubF(subf, "i", 2)).Replace("(", "").Replace(")", "")
                End If
                Chros &= temp.Item("ch1").ToString
        End Select
        Select Case temp.Item("ch2").ToString
            Case "0"
            Case Else
                ' Each later level is preceded by two spaces, even when earlier levels were
                ' skipped. With ch1 "3", ch2 "0", ch3 "7" and no i or k subfield, Chros becomes "3
                ' 7". If ch1 is "0", the text starts with two spaces.
                Chros &= "  "
                If subf.IndexOf(ChrW(31) & "j") <> -1 Then
                    Chros &= FC.subSymbol(FC.SplitSubF(subf, "j", 2)).Replace("(", "").Replace(")", "")
                End If
                Chros &= temp.Item("ch2").ToString
        End Select
        Select Case temp.Item("ch3").ToString
            Case "0"
            Case Else
                Chros &= "  "
                If subf.IndexOf(ChrW(31) & "k") <> -1 Then
                    Chros &= FC.subSymbol(FC.SplitSubF(subf, "k", 2)).Replace("(", "").Replace(")", "")
                End If
                Chros &= temp.Item("ch3").ToString
        End Select
        Select Case temp.Item("ch4").ToString
            Case "0"
            Case Else
                Chros &= "  "
                If subf.IndexOf(ChrW(31) & "l") <> -1 Then
                    Chros &= FC.subSymbol(FC.SplitSubF(subf, "l", 2)).Replace("(", "").Replace(")", "")
                End If
                Chros &= temp.Item("ch4").ToString
        End Select
        '' Status= ค่าตกสำรวจตามค่าที่ใส่เพื่อแสดง
        Status &= temp.Item("srlstsdesc").ToString
        ' Gives two lines: the status description, then the receive date when one was formatted,
        ' otherwise the expected date.
        Status &= vbNewLine & IIf(datapic <> "", datapic, dateexp).ToString
        '| Enum= ค่าตกสำรวจตามค่าที่ใส่เพื่อแสดง
        Select Case temp.Item("en1").ToString
            Case "0"
            Case Else
                ' The enumeration levels en1 to en6 follow the same pattern as the chronology,
                ' taking their labels from subfields a through f.
                If subf.IndexOf(ChrW(31) & "a") <> -1 Then
                    Enums &= FC.subSymbol(FC.SplitSubF(subf, "a", 2)).Replace("(", "").Replace(")", "")
                End If
                Enums &= temp.Item("en1").ToString
        End Select
        Select Case temp.Item("en2").ToString
            Case "0"
            Case Else
                Enums &= "  "
                If subf.IndexOf(ChrW(31) & "b") <> -1 Then
                    Enums &= FC.subSymbol(FC.SplitSubF(subf, "b", 2)).Replace("(", "").Replace(")", "")
                End If
                Enums &= temp.Item("en2").ToString
        End Select
        Select Case temp.Item("en3").ToString
            Case "0"
            Case Else
                Enums &= "  "
                If subf.IndexOf(ChrW(31) & "c") <> -1 Then
                    Enums &= FC.subSymbol(FC.SplitSubF(subf, "c", 2)).Replace("(", "").Replace(")", "")
                End If
                Enums &= temp.Item("en3").ToString
        End Select
        Select Case temp.Item("en4").ToString
            Case "0"
            Case Else
                Enums &= "  "
                If subf.IndexOf(ChrW(31) & "d") <> -1 Then
                    Enums &= FC.subSymbol(FC.SplitSubF(subf, "d", 2)).Replace("(", "").Replace(")", "")
                End If
                Enums &= temp.Item("en4").ToString
        End Select
        Select Case temp.Item("en5").ToString
            Case "0"
            Case Else
                Enums &= "  "
                If subf.IndexOf(ChrW(31) & "e") <> -1 Then
                    Enums &= FC.subSymbol(FC.SplitSubF(subf, "e", 2)).Replace("(", "").Replace(")", "")
                End If
                Enums &= temp.Item("en5").ToString
        End Select
        Select Case temp.Item("en6").ToString
            Case "0"
            Case Else
                Enums &= "  "
                If subf.IndexOf(ChrW(31) & "f") <> -1 Then
                    Enums &= FC.subSymbol(FC.SplitSubF(subf, "f", 2)).Replace("(", "").Replace(")", "")
                End If
                Enums &= temp.Item("en6").ToString
        End Select
        ''| Note= ค่าตก
        If temp.Item("note").ToString <> "" Then
            ' Only the presence of a note is shown: one fixed Thai phrase when the note column is
            ' non-empty, another when it is empty.
            Notes &= "มีหมายเหตุ"
        Else
            Notes &= "ไม่มีหมายเหตุ"
        End If
        txtChro.Text = Chros
        txtStatus.Text = Status
        txtEnum.Text = Enums
        lnkNote.Text = Notes

        ' Any checkstatus outside the listed codes leaves the control's current fore colour
        ' unchanged.
        Select Case temp.Item("checkstatus").ToString
            Case "28"
                Me.ForeColor = Color28
            Case "29"
                Me.ForeColor = Color29
            Case "30"
                Me.ForeColor = Color30
            Case "31"
                Me.ForeColor = Color31

            Case "41"
                Me.ForeColor = Color41

            Case "46"
                Me.ForeColor = Color46

            Case "47"
                Me.ForeColor = Color47
            Case "48"
                Me.ForeColor = Color48
            Case "49"
                Me.ForeColor = Color49

            Case "57"
                Me.ForeColor = Color57


        End Select

        temp = Nothing
    End Sub
#End Region
    ''' <summary>
    ''' Populates the cell when the control is first loaded, which is why the row must already be
    ''' set at that point.
    ''' </summary>
    Private Sub SrlUcCheckinCell_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadData()

    End Sub


End Class
