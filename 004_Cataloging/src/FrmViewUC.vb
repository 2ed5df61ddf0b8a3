' Shows a MARC record, passed in as a string, in a read-only grid and lets the user export it or
' choose how it should be used. The constructor parses the string into tag lists for display and
' keeps the raw string for export and for the caller. Export writes either the raw string or
' MARCXML. The Merge and New buttons record the choice and close the dialog with OK, after which
' the caller reads getNewOrReplace and getMARC.
Imports System.ComponentModel
Imports BelsaVik.Library
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Linq
Imports NORVILOR.Databases

Public NotInheritable Class FrmViewUC : Inherits BelsaVik._inheritForm
    Const formID As Integer = 32

    Dim dict As Dictionary(Of String, List(Of String))

    Sub New(ByVal marc As String)
        InitializeComponent()

        dict = MARCConverter.MARC2Dictionary(marc)
        displayUC(dict)
        ' Export and the caller both use this unparsed string, not the parsed dictionary.
        _getMARC = marc
    End Sub

#Region "Function"
    Private _getNewOrReplace As NewOrReplace
    <DefaultValue(0)>
    Public ReadOnly Property getNewOrReplace() As NewOrReplace
        Get
            Return _getNewOrReplace
        End Get
    End Property

    Private _getMARC As String
    Public ReadOnly Property getMARC() As String
        Get
            Return _getMARC
        End Get
    End Property

    Private Sub displayUC(dict As Dictionary(Of String, List(Of String)))
        dgvUC.SuspendLayout()
        ' "leader" is sorted as if it were "000", so it comes before every numeric tag.
        For Each element As KeyValuePair(Of String, List(Of String)) In dict.OrderBy(Function(o) If(o.Key = "leader", "000", o.Key))
            For Each s As String In element.Value.OrderBy(Function(str) str.ToLower)
                ' This is an ordinal string comparison, so "001" through "009" land here, while
                ' "010" and higher are split into indicators and data.
                If element.Key <= "009" OrElse element.Key = "leader" Then
                    dgvUC.Rows.Add(element.Key, "", "", s)
                Else
                    ' For example, "10" + Chr(31) + "aTitle" gives indicator 1 "1", indicator 2
                    ' "0" and data "aTitle", with each Chr(31) delimiter shown as the configured
                    ' subfield code.
                    dgvUC.Rows.Add(element.Key,
                                   Mid(s, 1, 1),
                                   Mid(s, 2, 1),
                                   Mid(s, 3).Replace(Chr(31), LibConfig.SubfieldCode))
                End If
            Next
        Next

        dgvUC.ResumeLayout(False)
        dgvUC.PerformLayout()
    End Sub

    Private Sub exportUC(filename As String)
        ' The comparison is case-sensitive, so only an exact ".txt" extension writes raw text; any
        ' other extension produces MARCXML.
        If Path.GetExtension(dlgSave.FileName) = ".txt" Then
            ' Write MARC non-exchange format
            Dim fs = New IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
            Dim sw = New StreamWriter(fs, System.Text.Encoding.UTF8)

            sw.WriteLine(_getMARC)
            sw.Close()
            fs.Close()
        Else
            ' Write XML        
            Dim collection As collectionType
            collection = MARCConverter.MARC2XML(_getMARC, recordTypeType.Bibliographic)

            Dim xmlSetting As New XmlWriterSettings
            xmlSetting.Encoding = System.Text.Encoding.UTF8
            xmlSetting.Indent = True

            Dim ns As New XmlSerializerNamespaces
            ' Mapping the MARC21 slim namespace to an empty prefix writes the elements without a
            ' prefix.
            ns.Add("", "http://www.loc.gov/MARC21/slim")

            Dim xs As New XmlSerializer(collection.GetType)
            Dim writer As XmlWriter = XmlWriter.Create(filename, xmlSetting)

            xs.Serialize(writer, collection, ns)
            writer.Flush()
            writer.Close()
        End If

        MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "Event"
    Private Sub tsbExport_Click(sender As System.Object, e As System.EventArgs) Handles tsbExport.Click
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            exportUC(dlgSave.FileName)
        End If
    End Sub

    Private Sub tsbReplace_Click(sender As System.Object, e As System.EventArgs) Handles tsbMerge.Click
        _getNewOrReplace = NewOrReplace.Merge
        ' Setting DialogResult closes the modal form, and the caller then reads the choice.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbNewRec_Click(sender As System.Object, e As System.EventArgs) Handles tsbNewRec.Click
        _getNewOrReplace = NewOrReplace.New
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dgvUC_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvUC.EditingControlShowing
        ' Cells can still be entered and their text selected, but the editor blocks any changes.
        DirectCast(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub
#End Region
End Class
