' Shows a set of check-in rows as a grid of CheckinCell controls and reports which ones the user
' selected. The caller assigns the rows through SetData before the form loads, because the Load
' handler reads row colors and then builds one cell per row from those rows. GetCheckin then
' rebuilds ChkList and ChkIssue from the cells' Selects flags. GetIssue only returns what the last
' GetCheckin call built, so GetCheckin must be read first. Row colors come from an XML file beside
' the executable, which is recreated with defaults whenever it cannot be read.
Imports System.Xml
Public Class CheckinPage2

    Dim Hold As String
    Dim Line As Integer

    Dim strSQL As String
    Dim SrlDS As New DataSet
    Dim DA As Oracle.ManagedDataAccess.Client.OracleDataAdapter
    Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand
    Dim DR As Oracle.ManagedDataAccess.Client.OracleDataReader
    Dim Fc As New SRLFunction
    Dim dtsub As New DataTable
    Dim Drow() As DataRow
    Dim ChkList As String = ""
    Dim ChkIssue As String = ""
    Dim Action As SRLFunction.CheckinAction
    Dim Title As String
    Dim CheckinCell() As CheckinCell

    Dim Color28 As Color
    Dim Color29 As Color
    Dim Color30 As Color
    Dim Color31 As Color
    Dim Color41 As Color
    Dim Color46 As Color
    Dim Color47 As Color
    Dim Color48 As Color
    Dim Color49 As Color
    Dim Color57 As Color

    Dim Lang As String
    Dim eLabel() As String = New String() {"", "", "", "", "", ""}
    Dim cLabel() As String = New String() {"", "", "", ""}

    Public WriteOnly Property SetData() As DataRow()
        Set(value As DataRow())
            Drow = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds both ChkList and ChkIssue from the current cell states on every read, so it needs
    ''' LoadData to have filled the CheckinCell array first.
    ''' </summary>
    Public ReadOnly Property GetCheckin() As String
        Get
            Call CheckSelect()
            Return ChkList
        End Get
    End Property

    ''' <summary>
    ''' Returns the text built by the most recent GetCheckin read, not a fresh scan of the cells.
    ''' </summary>
    Public ReadOnly Property GetIssue() As String
        Get
            Return ChkIssue
        End Get
    End Property

    Public WriteOnly Property SetAction() As SRLFunction.CheckinAction
        Set(value As SRLFunction.CheckinAction)
            Action = value
        End Set
    End Property

    Public WriteOnly Property SetTitle() As String
        Set(value As String)
            Title = value
        End Set
    End Property

    ''' <summary>
    ''' Requires SetData to have been given a non-empty array; the last element is whatever the
    ''' caller placed last.
    ''' </summary>
    Public ReadOnly Property GetLastCheckin() As DataRow
        Get
            Return Drow(Drow.Length - 1)
        End Get
    End Property


    Public Sub New(ByVal Hold As String, ByVal Pt As String)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Me.Hold = Hold
        Me.Line = Line
    End Sub

    ''' <summary>
    ''' Creates one cell per row and pre-selects cells whose checkinid appears in the
    ''' comma-separated ChkList.
    ''' </summary>
    Private Sub LoadData()
        Dim i As Integer
        Dim j As Integer

        Dim X As Integer
        Dim Y As Integer

        ' Upper bound Drow.Length - 1 gives exactly one slot per row; X and Y start at 0.
        Dim Temp() As CheckinCell = New CheckinCell(Drow.Length - 1) {}
        Dim List() As String = ChkList.Split(","c)

        For i = 0 To Drow.Length - 1
            ' tagline must convert to an integer, or CInt throws and the grid is not built.
            Temp(i) = New CheckinCell(Hold, CInt(Drow(i).Item("tagline").ToString))

            ' Matching is exact string comparison, and the first match ends the inner loop.
            For j = 0 To List.Length - 1
                If Drow(i).Item("checkinid").ToString = List(j) Then
                    Temp(i).Selects = True
                    Exit For
                End If
            Next

            Temp(i).SetDrow = Drow(i)

            ' Cells are laid out left to right, five per row: after index 4, (4 + 1) Mod 5 = 0, so
            ' index 5 starts at X = 0, one cell height lower.
            Temp(i).Location = New Point(X, Y)
            Me.Panel1.Controls.Add(Temp(i))
            X = X + Temp(i).Width
            If (i + 1) Mod 5 = 0 Then
                Y = Y + Temp(i).Height
                X = 0
            End If
        Next

        ' Publishing the finished array here is what CheckSelect later iterates.
        CheckinCell = Temp
    End Sub

    ''' <summary>
    ''' Each selected cell appends its value plus a comma, so two selections give "A,B," with a
    ''' trailing comma; issue entries put GetEnum and GetChro on separate lines.
    ''' </summary>
    Private Sub CheckSelect()
        Dim i As Integer
        ChkList = ""
        ChkIssue = ""
        For i = 0 To CheckinCell.Length - 1
            If CheckinCell(i).Selects = True Then
                ChkList &= CheckinCell(i).GetCheckin & ","
                ChkIssue &= CheckinCell(i).GetEnum & vbNewLine & CheckinCell(i).GetChro & ","
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the first row of the first table in the XML file, with one hex or named color per
    ''' column.
    ''' </summary>
    Private Sub ReadColor()
        Dim Srl As New DataSet
        Dim strPath As String = My.Application.Info.DirectoryPath
        Dim R As DataRow

        Try
            Srl.ReadXml(strPath & "\SerialControl\SrlRowColor.xml")
            R = Srl.Tables(0).Rows(0)
            Color28 = ColorTranslator.FromHtml(R.Item("Color28").ToString)
            Color29 = ColorTranslator.FromHtml(R.Item("Color29").ToString)
            Color30 = ColorTranslator.FromHtml(R.Item("Color30").ToString)
            Color31 = ColorTranslator.FromHtml(R.Item("Color31").ToString)
            Color41 = ColorTranslator.FromHtml(R.Item("Color41").ToString)
            Color46 = ColorTranslator.FromHtml(R.Item("Color46").ToString)
            Color47 = ColorTranslator.FromHtml(R.Item("Color47").ToString)
            Color48 = ColorTranslator.FromHtml(R.Item("Color48").ToString)
            Color49 = ColorTranslator.FromHtml(R.Item("Color49").ToString)
            Color57 = ColorTranslator.FromHtml(R.Item("Color57").ToString)
            R = Nothing
        Catch ex As Exception
            Color28 = Color.Black
            Color29 = Color.LightGray
            Color30 = Color.Black
            Color31 = Color.Black
            Color41 = Color.LightGray
            Color46 = Color.LightGray
            Color47 = Color.LightGray
            Color48 = Color.LightGray
            Color49 = Color.Black
            Color57 = Color.LightGray

            ' Creates the folder if needed and writes the defaults under System/ParameterInfo, so
            ' the next ReadXml finds all ten columns.
            My.Computer.FileSystem.CreateDirectory(strPath & "\SerialControl")
            Dim writer As New XmlTextWriter(strPath & "\SerialControl\SrlRowColor.xml", System.Text.Encoding.UTF8)
            writer.WriteStartDocument()
            writer.WriteStartElement("System")
            writer.WriteStartElement("ParameterInfo")
            writer.WriteElementString("Color28", ColorTranslator.ToHtml(Color28))
            writer.WriteElementString("Color29", ColorTranslator.ToHtml(Color29))
            writer.WriteElementString("Color30", ColorTranslator.ToHtml(Color30))
            writer.WriteElementString("Color31", ColorTranslator.ToHtml(Color31))
            writer.WriteElementString("Color41", ColorTranslator.ToHtml(Color41))
            writer.WriteElementString("Color46", ColorTranslator.ToHtml(Color46))
            writer.WriteElementString("Color47", ColorTranslator.ToHtml(Color47))
            writer.WriteElementString("Color48", ColorTranslator.ToHtml(Color48))
            writer.WriteElementString("Color49", ColorTranslator.ToHtml(Color49))
            writer.WriteElementString("Color57", ColorTranslator.ToHtml(Color57))
            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Colors are read before the cells are built, and Drow must already be set because LoadData
    ''' reads it.
    ''' </summary>
    Private Sub SrlUcCheckin_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call ReadColor()
        Call LoadData()
    End Sub

End Class
