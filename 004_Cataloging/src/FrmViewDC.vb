' Builds a Dublin Core view of one MARC record and exports it. The constructor fills the grid from
' MARCConverter.MARC2WALAIDC, and the export button writes either a plain text list of the grid
' rows or, for a .xml target, an XSLT result. For XML, the stylesheet is first regenerated on disk
' from the lib_dccrosswalk and lib_dcelement tables. The record is then serialized to MARCXML in a
' temporary file and transformed with that stylesheet. The grid is kept read-only, so both export
' paths describe the same stored record.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Xsl
Imports System.Text.RegularExpressions

Public NotInheritable Class FrmViewDC
    Private Const formID As Integer = 30
    ''' <summary>
    ''' Raw record kept for the XML export, which rebuilds its output from the record rather than
    ''' from the grid.
    ''' </summary>
    Private _marc As String = ""

    Sub New(ByVal marc As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _marc = marc
        ' Runs after InitializeComponent because it adds rows to dgvDC, which must already exist.
        loadDCMapping(marc)
    End Sub

    Private Sub loadDCMapping(ByVal marc As String)
        Try
            Dim DCMap As Dictionary(Of String, List(Of String)) = MARCConverter.MARC2WALAIDC(marc)
            ' A Nothing result leaves the grid empty with no message.
            If DCMap Is Nothing Then Exit Sub

            For Each dc In DCMap
                For Each v In dc.Value
                    ' One grid row per value, so an element with three values appears on three
                    ' rows under the same key.
                    dgvDC.Rows.Add(dc.Key, v)
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub exportDC(ByVal filename As String)
        Try
            ' The extension is lowercased, so ".XML" also takes the stylesheet path; every other
            ' extension gets the text dump.
            If Path.GetExtension(filename).ToLower = ".xml" Then
                ExportDC2XML(_marc, filename)
            Else
                Dim fs As New FileStream(filename, FileMode.Create, FileAccess.Write, FileShare.Read)
                Dim sw As New StreamWriter(fs, System.Text.Encoding.UTF8)
                Try
                For Each dr As DataGridViewRow In dgvDC.Rows
                    ' Each row becomes "field: value" in UTF-8, e.g. "title: Some title".
                    sw.WriteLine(CStr(dr.Cells(ColField.Name).Value) & ": " & CStr(dr.Cells(ColValue.Name).Value))
                Next
                Finally
                sw.Close()
                fs.Close()
                End Try
            End If
            ' Shown after either branch finishes; any exception in either branch skips it and
            ' shows the warning box with the exception message.
            MessageBox.Show("ส่งออกเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถส่งออกได้" + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub ExportDC2XML(ByVal marc As String, ByVal filename As String)
        'Write MARC21slim2NorvilorDC.xsl file
        MARC21slim2NorvilorDC()

        ' Intermediate MARCXML goes to a fixed file in the application directory, which is
        ' overwritten on each export and deleted after the transform.
        Dim tempFile As String = My.Application.Info.DirectoryPath & "\_tmp_"
        Dim cn As collectionType = MARCConverter.MARC2XML(marc, recordTypeType.Bibliographic)

        Dim xmlsetting As New XmlWriterSettings
        xmlsetting.Encoding = System.Text.Encoding.UTF8
        xmlsetting.Indent = True

        Dim nanamespace As New XmlSerializerNamespaces
        ' An empty prefix makes the MARC slim namespace the default, so the serialized elements
        ' match the marc: prefix used in the generated XSL.
        nanamespace.Add("", "http://www.loc.gov/MARC21/slim")

        Dim xmlSer As New XmlSerializer(cn.GetType())
        Dim writer As XmlWriter = XmlWriter.Create(tempFile, xmlsetting)
        xmlSer.Serialize(writer, cn, nanamespace)
        writer.Flush()
        writer.Close()

        Dim xslTransform As New XslCompiledTransform
        xslTransform.Load(My.Application.Info.DirectoryPath & "\Cataloging\XSL\MARC21slim2NorvilorDC.xsl")
        xslTransform.Transform(tempFile, filename)

        File.Delete(tempFile)
    End Sub

    Private Sub MARC21slim2NorvilorDC()
        Dim db As New BelsaVik.Database.DbExecute
        Dim sql As String = "select tagid, subfield, dcelname" _
            & " from lib_dccrosswalk a, lib_dcelement b" _
            & " where a.dcelid=b.dcelid" _
            & " order by dcelname, priority"
        Dim dt As DataTable = db.GetRows(sql)
        If dt Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "1") + vbCrLf + strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If

        ' Spaces are removed before splitting on commas, so "a, b,c" becomes {"a","b","c"};
        ' element names are lowercased for the dc: tags.
        Dim rows = From r In dt Select TagID = r.Field(Of String)("tagid"), Subfield = r.Field(Of String)("subfield").Replace(" ", "").Split(","), EleName = r.Field(Of String)("dcelname").ToLower

        Dim fs As New FileStream(My.Application.Info.DirectoryPath & "\Cataloging\XSL\MARC21slim2NorvilorDC.xsl", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As New StreamWriter(fs, System.Text.Encoding.UTF8)
        Try
        sw.WriteLine("<?xml version=""1.0"" encoding=""UTF-8"" ?>")
        ' exclude-result-prefixes keeps the marc namespace declaration out of the result; the dc
        ' and norvilor prefixes are still emitted.
        sw.WriteLine("<xsl:stylesheet version=""1.0"" xmlns:norvilor=""http://www.library.example/"" xmlns:marc=""http://www.loc.gov/MARC21/slim"" xmlns:dc=""http://purl.org/dc/elements/1.1/"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform"" exclude-result-prefixes=""marc"">")
        ' The href is resolved relative to the generated file, so MARC21slimUtils.xsl must sit in
        ' the same XSL folder; it supplies the subfieldSelect template called below.
        sw.WriteLine(" <xsl:import href=""MARC21slimUtils.xsl"" />")
        sw.WriteLine(" <xsl:output encoding=""UTF-8"" indent=""yes"" method=""xml"" />")
        sw.WriteLine("")
        sw.WriteLine(" <xsl:template match=""/"">")
        sw.WriteLine("  <xsl:apply-templates/>")
        sw.WriteLine(" </xsl:template>")
        sw.WriteLine("")
        sw.WriteLine(" <xsl:template match=""marc:record"">")
        sw.WriteLine("  <xsl:variable name=""leader"" select=""marc:leader"" />")
        ' XPath substring is 1-based, so position 7 is leader byte 06 and position 8 is byte 07.
        sw.WriteLine("  <xsl:variable name=""leader6"" select=""substring($leader,7,1)"" />")
        sw.WriteLine("  <xsl:variable name=""leader7"" select=""substring($leader,8,1)"" />")
        sw.WriteLine("  <xsl:variable name=""controlField006"" select=""marc:controlfield[@tag=006]"" />")
        sw.WriteLine("  <xsl:variable name=""controlField007"" select=""marc:controlfield[@tag=007]"" />")
        sw.WriteLine("  <xsl:variable name=""controlField008"" select=""marc:controlfield[@tag=008]"" />")
        sw.WriteLine("")
        ' Each marc:record becomes one Description element; the xsl:text newlines keep one element
        ' per line in the output.
        sw.WriteLine("<norvilor:Description>")
        sw.WriteLine("  <xsl:text>&#10;</xsl:text>")

        For Each r In rows
            Select Case r.TagID
                Case "LDR"
                    ' A "type" mapping ignores its subfield list and derives the value from the
                    ' leader. For example, leader07 'c' with leader06 'a' gives "collectiontext";
                    ' leader06 'f' gives "manuscriptimage".
                    If r.EleName.ToLower = "type" Then
                        sw.WriteLine(" <dc:" & r.EleName.ToLower & ">")
                        sw.WriteLine("  <xsl:if test=""$leader7='c'"">")
                        sw.WriteLine("   <xsl:text>collection</xsl:text>")
                        sw.WriteLine("  </xsl:if>")
                        sw.WriteLine("  <xsl:if test=""$leader6='d' or $leader6='f' or $leader6='p' or $leader6='t'"">")
                        sw.WriteLine("   <xsl:text>manuscript</xsl:text>")
                        sw.WriteLine("  </xsl:if>")
                        sw.WriteLine("  <xsl:choose>")
                        sw.WriteLine("   <xsl:when test=""$leader6='a' or $leader6='c' or $leader6='d' or $leader6='t'"">text</xsl:when>")
                        sw.WriteLine("   <xsl:when test=""$leader6='e' or $leader6='f' or $leader6='g' or $leader6='k'"">image</xsl:when>")
                        sw.WriteLine("   <xsl:when test=""$leader6='i' or $leader6='j'"">sound</xsl:when>")
                        sw.WriteLine("   <xsl:otherwise>no type provided</xsl:otherwise>")
                        sw.WriteLine("  </xsl:choose>")
                        sw.WriteLine(" </dc:" & r.EleName.ToLower & ">")
                        sw.WriteLine(" <xsl:text>&#10;</xsl:text>")
                        sw.WriteLine("")
                    Else
                        For Each sf As String In r.Subfield
                            Dim temp() As String = sf.Split("-")
                            ' Positions are 0-based ranges turned into 1-based substring
                            ' arguments: "06-07" gives start 7, length 2, and a single "17" gives
                            ' start 18, length 1.
                            Dim start As Integer = CInt(temp(0)) + 1
                            Dim length As Integer = CInt(temp(temp.Length - 1)) - CInt(temp(0)) + 1
                            sw.WriteLine(" <dc:" & r.EleName.ToLower & ">")
                            sw.WriteLine("  <xsl:value-of select=""substring($leader," & start & "," & length & ")"" />")
                            sw.WriteLine(" </dc:" & r.EleName.ToLower & ">")
                            sw.WriteLine(" <xsl:text>&#10;</xsl:text>")
                            sw.WriteLine("")
                        Next
                    End If
                Case "006", "007", "008"
                    ' Picks the XSL variable declared above for the matching control field.
                    Dim controlField As String = If(r.TagID = "006", "$controlField006", If(r.TagID = "007", "$controlField007", "$controlField008"))
                    For Each sf As String In r.Subfield
                        Dim temp() As String = sf.Split("-")
                        Dim start As Integer = CInt(temp(0)) + 1
                        Dim length As Integer = CInt(temp(temp.Length - 1)) - CInt(temp(0)) + 1
                        sw.WriteLine(" <dc:" & r.EleName.ToLower & ">")
                        sw.WriteLine("  <xsl:value-of select=""substring(" & controlField & "," & start & "," & length & ")"" />")
                        sw.WriteLine(" </dc:" & r.EleName.ToLower & ">")
                        sw.WriteLine(" <xsl:text>&#10;</xsl:text>")
                        sw.WriteLine("")
                    Next
                Case Else
                    ' Matches only an element exactly equal to "all", which outputs the whole
                    ' datafield's text, all subfields concatenated.
                    If r.Subfield.Contains("all") Then
                        sw.WriteLine(" <xsl:for-each select=""marc:datafield[@tag=" & r.TagID & "]"">")
                        sw.WriteLine("  <dc:" & r.EleName.ToLower & ">")
                        sw.WriteLine("   <xsl:value-of select=""."" />")
                        sw.WriteLine("  </dc:" & r.EleName.ToLower & ">")
                        sw.WriteLine("  <xsl:text>&#10;</xsl:text>")
                        sw.WriteLine(" </xsl:for-each>")
                        sw.WriteLine("")
                    Else
                        ' For tags starting with "6", v, x, y and z are removed from the main code
                        ' list and appended after "--" when present. For example, codes "abvx"
                        ' become "ab", then the v/x/y/z subfields follow, joined with "--".
                        If r.TagID.StartsWith("6") Then
                            sw.WriteLine(" <xsl:for-each select=""marc:datafield[@tag=" & r.TagID & "]"">")
                            sw.WriteLine("  <dc:" & r.EleName.ToLower & ">")
                            sw.WriteLine("   <xsl:call-template name=""subfieldSelect"">")
                            sw.WriteLine("    <xsl:with-param name=""codes"">" & Regex.Replace(String.Join("", r.Subfield), "[vxyz]", "") & "</xsl:with-param>")
                            sw.WriteLine("   </xsl:call-template>")
                            sw.WriteLine("   <xsl:if test=""marc:subfield[@code='v' or @code='x' or @code='y' or @code='z']"">")
                            sw.WriteLine("    <xsl:text>--</xsl:text>")
                            sw.WriteLine("   <xsl:call-template name=""subfieldSelect"">")
                            sw.WriteLine("    <xsl:with-param name=""codes"">vxyz</xsl:with-param>")
                            sw.WriteLine("    <xsl:with-param name=""delimeter"">--</xsl:with-param>")
                            sw.WriteLine("   </xsl:call-template>")
                            sw.WriteLine("  </xsl:if>")
                            sw.WriteLine("  </dc:" & r.EleName.ToLower & ">")
                            sw.WriteLine("  <xsl:text>&#10;</xsl:text>")
                            sw.WriteLine(" </xsl:for-each>")
                        Else
                            ' Other datafields output only the listed subfield codes, joined into
                            ' one string such as "abc".
                            sw.WriteLine(" <xsl:for-each select=""marc:datafield[@tag=" & r.TagID & "]"">")
                            sw.WriteLine("  <dc:" & r.EleName.ToLower & ">")
                            sw.WriteLine("   <xsl:call-template name=""subfieldSelect"">")
                            sw.WriteLine("    <xsl:with-param name=""codes"">" & String.Join("", r.Subfield) & "</xsl:with-param>")
                            sw.WriteLine("   </xsl:call-template>")
                            sw.WriteLine("  </dc:" & r.EleName.ToLower & ">")
                            sw.WriteLine("  <xsl:text>&#10;</xsl:text>")
                            sw.WriteLine(" </xsl:for-each>")
                        End If
                        sw.WriteLine("")
                    End If
            End Select
        Next

        sw.WriteLine("</norvilor:Description>")
        sw.WriteLine(" </xsl:template>")
        sw.WriteLine("</xsl:stylesheet>")
        Finally
        sw.Close()
        fs.Close()
        End Try
    End Sub


    Private Sub tsbExport_Click(sender As System.Object, e As System.EventArgs) Handles tsbExport.Click
        ' Exports only when the user confirms a file name.
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            exportDC(dlgSave.FileName)
        End If
    End Sub

    Private Sub dgvDC_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvDC.EditingControlShowing
        Dim txtBox As DataGridViewTextBoxEditingControl = e.Control
        ' Cells still enter edit mode, but the editor cannot change text, so the grid keeps
        ' matching the stored record.
        txtBox.ReadOnly = True
    End Sub
End Class
