' Shows a MARC record converted toward RDA cataloguing and lets the user export it or hand it back
' to the calling form. The constructor parses the MARC string into a dictionary of tag to field
' strings. It runs addRDATag when the record lacks the RDA marks, fills the grid through
' displayRDA and serialises the dictionary back into _getMARC. The dictionary is edited in place,
' so the grid and the exported or returned MARC show the same converted record. The toolbar either
' saves _getMARC to a file or sets getNewOrReplace and closes the dialog with OK, so the caller
' can read both properties.
Imports System.Xml

Public NotInheritable Class FrmViewRDA

    Inherits BelsaVik._inheritForm

#Region "Member"

    ''' <summary>
    ''' Form number used as the second part of the error code shown by getAbbreviation, for example
    ''' 02.31.1.1.
    ''' </summary>
    Const formID As Integer = 31

    ''' <summary>
    ''' Parsed record: each key is a tag or "leader", and each list holds that tag's occurrences as
    ''' strings. Data fields begin with two indicator characters and use ChrW(31) as the subfield
    ''' delimiter.
    ''' </summary>
    Dim dict As Dictionary(Of String, List(Of String))

#End Region

#Region "Constructor"

    Public Sub New(marc As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dict = MARCConverter.MARC2Dictionary(marc)

        Dim isHaveRda = False

        ' A record counts as RDA only when some 040 occurrence has subfield e "rda" and leader
        ' position 19 (index 18, the one addRDATag sets) is "i". A record with $erda but another
        ' leader value still goes through addRDATag, which then leaves 040 alone but still
        ' rewrites the other fields.
        If dict.ContainsKey("040") Then
            Dim f040 = dict("040")
            If f040.Any(Function(o) o.Contains(ChrW(31) & "erda")) AndAlso Mid(dict("leader")(0), 19, 1) = "i" Then isHaveRda = True
        End If

        If isHaveRda = False Then addRDATag(dict)

        displayRDA(dict)

        ' Runs whether or not anything was added, so getMARC holds the dictionary as parsed and,
        ' where needed, converted.
        _getMARC = MARCConverter.Dictionary2MARC(dict)

    End Sub

#End Region


#Region "Function"

    'สำหรับตอบรับว่า user ต้องการทำอะไร
    Private _getNewOrReplace As NewOrReplace
    ''' <summary>
    ''' The attribute only informs designers and serializers and does not initialise the field,
    ''' which keeps the enum's zero value until a toolbar button sets it.
    ''' </summary>
    <ComponentModel.DefaultValue(NewOrReplace.NoClicked)>
    Public ReadOnly Property getNewOrReplace() As NewOrReplace
        Get
            Return _getNewOrReplace
        End Get
    End Property

    'สำหรับส่ง MARC ที่มีการ add RDA เข้าไปแล้วคืนให้ form ที่เรียกใช้
    Private _getMARC As String
    Public ReadOnly Property getMARC() As String
        Get
            Return _getMARC
        End Get
    End Property

#End Region

#Region "framework"

    ''' <summary>
    ''' Converts the dictionary in place and needs a "leader" entry of at least 19 characters, since
    ''' Remove(18, 1) throws on a shorter string.
    ''' </summary>
    Private Sub addRDATag(dict As Dictionary(Of String, List(Of String)))
        Dim leader As String = dict("leader")(0)
        Dim potential As String = Mid(leader, 7, 1)

        dict("leader")(0) = leader.Remove(18, 1).Insert(18, "i")

        If dict.ContainsKey("040") Then
            Dim f040 = dict("040")
            If f040.Any(Function(o) o.Contains(ChrW(31) & "erda")) = False Then
                ' Appends only to the first 040 occurrence; a record with no 040 gets a new one
                ' with blank indicators "##".
                dict("040")(0) &= " " & ChrW(31) & "erda"
            End If
        Else
            dict.Add("040", {"##" & ChrW(31) & "erda"}.ToList())
        End If

        If dict.ContainsKey("245") Then
            ' The pattern matches the $h delimiter and code plus every following non-control
            ' character, stopping at the next ChrW(31). The leader variable is reused to hold that
            ' match, an empty match leaves 245 unchanged, and only the first 245 occurrence is
            ' checked.
            leader = System.Text.RegularExpressions.Regex.Match(dict("245")(0), "(\x1F[h])[^\p{C}]+").ToString
            If leader <> "" Then dict("245")(0) = dict("245")(0).Replace(leader, "")
        End If

        Dim dtAbb As DataTable = getAbbreviation()
        ' A failed query gives an empty table, so the expansion loop below does nothing.
        If dtAbb Is Nothing Then dtAbb = New DataTable()

        For Each item As KeyValuePair(Of String, List(Of String)) In dict.Where(Function(k) k.Key = "245" OrElse
                                                                             k.Key = "260" OrElse
                                                                             k.Key = "300")
            For idx As Integer = 0 To item.Value.Count - 1
                For Each r As DataRow In dtAbb.Rows

                    ' Each abbreviation must follow whitespace or a subfield delimiter and code,
                    ' and matching ignores case. The captured prefix is put back before the full
                    ' name, and every match in the field is replaced. With a row p. → pages,
                    ' "$a200 p." becomes "$a200 pages" because the space is captured and kept.
                    ' Dots are escaped so they match only a literal dot.
                    dict(item.Key)(idx) = System.Text.RegularExpressions.Regex.Replace(dict(item.Key)(idx), "($|\s|(\x1F[1-9a-z]))" & r.Item("abbreviation").ToString.Replace(".", "\."), "$1" & r.Item("fullname").ToString, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

                Next
            Next
        Next


        If dict.ContainsKey("260") Then

            For idx As Integer = 0 To dict("260").Count - 1
                ' Finds a 260 subfield c whose value starts with the letter c, in either case, and
                ' turns that letter into a symbol. Record types g, i, j, k and p get ℗ and all
                ' others get ©, so "$cc2010" in a type a record becomes "$c©2010".
                If System.Text.RegularExpressions.Regex.IsMatch(dict("260")(idx), "\x1Fcc", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                    If System.Text.RegularExpressions.Regex.IsMatch(potential, "[gijkp]") Then
                        dict("260")(idx) = System.Text.RegularExpressions.Regex.Replace(dict("260")(idx), "\x1Fcc", ChrW(31) & "c℗", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    Else
                        dict("260")(idx) = System.Text.RegularExpressions.Regex.Replace(dict("260")(idx), "\x1Fcc", ChrW(31) & "c©", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    End If
                End If
            Next
        End If

        ' Select Case True takes the first case that matches. Record types with no case here get
        ' no 336–338 fields. A record that already holds 336, 337 or 338 gets none of them added.
        Select Case True
            Case dict.ContainsKey("336") OrElse dict.ContainsKey("337") OrElse dict.ContainsKey("338")
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[at]")
                dict.Add("336", {String.Format("##{0}atext {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}aunmediated {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}avolume {0}2rdacarrier", ChrW(31))}.ToList())
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[cd]")
                dict.Add("336", {String.Format("##{0}anotated music {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}aunmediated {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}avolume {0}2rdacarrier", ChrW(31))}.ToList())
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[ef]")
                dict.Add("336", {String.Format("##{0}acartographic image {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}aunmediated {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}avolume {0}2rdacarrier", ChrW(31))}.ToList())
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[g]")
                dict.Add("336", {String.Format("##{0}atwo-dimensional moving image {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}avideo {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}avideodisc disc {0}2rdacarrier", ChrW(31))}.ToList())
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[ij]")
                dict.Add("336", {String.Format("##{0}asounds {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}aaudio {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}aaudio disc {0}2rdacarrier", ChrW(31))}.ToList())
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[k]")
                dict.Add("336", {String.Format("##{0}astill image {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}aunmediated {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}asheet {0}2rdacarrier", ChrW(31))}.ToList())
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[m]")
                dict.Add("336", {String.Format("##{0}acomputer program {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}acomputer {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}acomputer disc {0}2rdacarrier", ChrW(31))}.ToList())
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[op]")
                dict.Add("336", {String.Format("##{0}atext {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}aunmediated {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}asheet {0}2rdacarrier", ChrW(31))}.ToList())
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[r]")
                dict.Add("336", {String.Format("##{0}athree-dimensional form {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}aunmediated {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}aobject {0}2rdacarrier", ChrW(31))}.ToList())
            Case System.Text.RegularExpressions.Regex.IsMatch(potential, "[#]")
                dict.Add("336", {String.Format("##{0}aunspecified {0}2rdacontent", ChrW(31))}.ToList())
                dict.Add("337", {String.Format("##{0}aunspecified {0}2rdamedia", ChrW(31))}.ToList())
                dict.Add("338", {String.Format("##{0}aunspecified {0}2rdacarrier", ChrW(31))}.ToList())
        End Select

    End Sub

    ''' <summary>
    ''' Reads every abbreviation and full-name pair. When the query fails it returns Nothing, after
    ''' showing the database error with code 02.&lt;formID&gt;.1.1 if the error text is not empty.
    ''' </summary>
    Private Function getAbbreviation() As DataTable
        Dim db As New BelsaVik.Database.DbExecute()

        Dim cmd As String = "select abbreviation, fullname from lib_rdaabbreviations"

        Dim params(-1) As BelsaVik.Database.SQLParam

        Dim dt As DataTable = db.GetRows(cmd, params)

        If dt Is Nothing Then
            Dim errorMsg As String = db.GetError
            If errorMsg <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & vbCrLf & errorMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return dt
    End Function

    Private Sub displayRDA(dict As Dictionary(Of String, List(Of String)))
        dgvRDA.SuspendLayout()

        ' Sorting only orders the grid: "leader" sorts as "000" so it comes first, and each tag's
        ' occurrences are ordered by lowercased text. The dictionary and _getMARC keep their own
        ' order.
        For Each item As KeyValuePair(Of String, List(Of String)) In dict.OrderBy(Function(o) If(o.Key = "leader", "000", o.Key))
            For Each row As String In item.Value.OrderBy(Function(s) s.ToLower)
                ' Tags compare as strings, so three-digit tags up to 009 count as control fields
                ' and are shown whole. Data fields split into indicator 1, indicator 2 and the
                ' rest, with ChrW(31) swapped for the configured display character.
                If item.Key <= "009" OrElse item.Key = "leader" Then
                    dgvRDA.Rows.Add(item.Key, "", "", row)
                Else
                    dgvRDA.Rows.Add(item.Key, Mid(row, 1, 1), Mid(row, 2, 1), Mid(row, 3).Replace(CStr(ChrW(31)), BelsaVik.Library.LibConfig.SubfieldCode))
                End If
            Next
        Next

        ' Layout is suspended during the row adds and resumed afterwards, so the grid lays out
        ' once.
        dgvRDA.ResumeLayout(False)
        dgvRDA.PerformLayout()
    End Sub

    ''' <summary>
    ''' Chooses the format from the dialog's FileName rather than the filename argument; the two
    ''' agree when called from tsbExport_Click. Only an exact lower-case ".txt" extension writes the
    ''' raw MARC string, and any other extension writes MARCXML.
    ''' </summary>
    Private Sub exportRDA(filename As String)

        If System.IO.Path.GetExtension(dlgSave.FileName) = ".txt" Then
            Using fs As New IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)

                Using sw As New System.IO.StreamWriter(fs, System.Text.Encoding.UTF8)
                    ' Writes the MARC string as UTF-8, followed by a line break.
                    sw.WriteLine(_getMARC)
                    sw.Close()
                End Using
                fs.Close()
            End Using
        Else
            Dim marc As collectionType = MARCConverter.MARC2XML(_getMARC, recordTypeType.Bibliographic)

            Dim xmlSetting As New XmlWriterSettings()
            xmlSetting.Encoding = System.Text.Encoding.UTF8
            xmlSetting.Indent = True

            Dim xmlNS As New System.Xml.Serialization.XmlSerializerNamespaces()
            ' Registers the MARC21 slim namespace with an empty prefix, so elements are written
            ' without a prefix.
            xmlNS.Add("", "http://www.loc.gov/MARC21/slim")

            Dim serialize As New Xml.Serialization.XmlSerializer(marc.GetType)

            Using streamWriter As XmlWriter = XmlWriter.Create(filename, xmlSetting)
                serialize.Serialize(streamWriter, marc, xmlNS)
                streamWriter.Flush()
                streamWriter.Close()
            End Using
        End If

        ' Shown after either branch; an exception while writing skips it and propagates to the
        ' caller.
        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub


#End Region



    Private Sub tsbExport_Click(sender As Object, e As EventArgs) Handles tsbExport.Click

        ' Nothing is written if the user cancels the dialog.
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            exportRDA(dlgSave.FileName)
        End If
    End Sub


    Private Sub tsbReplace_Click(sender As Object, e As EventArgs) Handles tsbReplace.Click
        ' Setting DialogResult closes the modal form, after which the caller reads getNewOrReplace
        ' and getMARC.
        _getNewOrReplace = NewOrReplace.Replace
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbNewRec_Click(sender As Object, e As EventArgs) Handles tsbNewRec.Click
        ' Signals New instead of Replace; the form closes the same way.
        _getNewOrReplace = NewOrReplace.New
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub dgvRDA_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvRDA.EditingControlShowing
        ' Cells can still enter edit mode and their text can be selected, but typing cannot change
        ' it, so the grid stays a view of the dictionary.
        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

End Class
