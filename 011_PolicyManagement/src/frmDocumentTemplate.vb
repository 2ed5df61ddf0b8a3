' Edits the header layout of acquisition documents. Load_Setting fills the page, margin and
' logo-size boxes from lib_acqdocumentsetting for the current location. getControl then downloads
' the logo from the base URL stored in lib_fileurl into the header preview. Clicking a header
' control stores it in selectObject, which the toolbar handler then aligns or restyles. Saving
' passes the report-header rdlc path to DocumentLayout and applies it to printDoc.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net

Public Class FrmDocumentTemplate
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcqDocumentTemplate
    ''' <summary>
    ''' Shared query text: Load_Setting and GetPicParameter each overwrite it before running their
    ''' own query.
    ''' </summary>
    Dim strSQL As String = ""
    Dim _docid As Integer
    ''' <summary>
    ''' The header control last clicked, either the logo PictureBox or a Label. It stays Nothing
    ''' until the first click, so toolbar clicks before then do nothing.
    ''' </summary>
    Dim selectObject As Object
    ''' <summary>
    ''' Stores the requested document id and returns this same instance, so repeated calls reuse one
    ''' form.
    ''' </summary>
    Public ReadOnly Property getForm(ByVal docid As Integer) As System.Windows.Forms.Form Implements BelsaVik.ItfAcqDocumentTemplate.getForm
        Get
            _docid = docid
            Return Me
        End Get
    End Property
    ''' <summary>
    ''' Load_Setting must run first so the logo width and height boxes hold stored values before
    ''' getControl sizes the header logo from them.
    ''' </summary>
    Public Sub New(ByVal docid As Integer)

        InitializeComponent()
        Call Load_Setting()
        Call getControl()
    End Sub
    ''' <summary>
    ''' Builds a local name/parent table of the header's child controls, routes clicks on the panel
    ''' itself to the selection handler, then loads the header logo.
    ''' </summary>
    Private Sub getControl()
        Dim dt As New DataTable
        dt.Columns.Add("Name")
        dt.Columns.Add("Parent")
        AddHandler pnlHeader.MouseDown, AddressOf control_MouseDown
        For Each c As Control In pnlHeader.Controls
            dt.Rows.Add(c.Name, c.Parent.Name)
        Next
        Dim url As String = GetPicParameter()
        Dim myWebClient As WebClient
        Dim myImageStream As MemoryStream
        Try

            If url.ToLower.StartsWith("http://") = False AndAlso url.ToLower.StartsWith("https://") = False Then
                url = "http://" & url
            End If
            myWebClient = New WebClient()
            ' Image.FromStream needs its stream open for the image's whole lifetime, so the memory
            ' stream is kept rather than disposed. Any download or decode failure leaves the
            ' picture unchanged.
            myImageStream = New MemoryStream(myWebClient.DownloadData(url))
            โลโก้หน่วยงาน.Image = Image.FromStream(myImageStream)
            โลโก้หน่วยงาน.SizeMode = PictureBoxSizeMode.Zoom
            โลโก้หน่วยงาน.Size = New Size(cm2px(nLogoWidth.Value), cm2px(nLogoHeight.Value))
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The logo only takes left, right or centre docking. Labels take top-row alignment and a font
    ''' style that replaces the old one, so bold then italic gives italic alone and undo returns to
    ''' Regular.
    ''' </summary>
    Private Sub tsControl_Click(sender As System.Object, e As System.EventArgs) Handles a_right.Click, a_left.Click, a_center.Click, bold.Click, italic.Click, underline.Click, undo.Click
        If selectObject Is Nothing Then Exit Sub
        Try


            For Each c As ToolStripItem In tsControl.Items
                ' When selectObject is a Label, this cast throws, and the Catch block below
                ' applies the label formatting instead.
                If CType(selectObject, PictureBox).Name = "โลโก้หน่วยงาน" Then
                    If CType(sender, ToolStripButton).Name = "a_left" Then CType(selectObject, PictureBox).Dock = DockStyle.Left
                    If CType(sender, ToolStripButton).Name = "a_right" Then CType(selectObject, PictureBox).Dock = DockStyle.Right
                    ' Centre maps to Fill. With the Zoom size mode set in getControl, the image is
                    ' drawn centred inside the filled area.
                    If CType(sender, ToolStripButton).Name = "a_center" Then CType(selectObject, PictureBox).Dock = DockStyle.Fill
                Else
                    If CType(sender, ToolStripButton).Name = "a_left" Then CType(selectObject, Label).TextAlign = ContentAlignment.TopLeft
                    If CType(sender, ToolStripButton).Name = "a_right" Then CType(selectObject, Label).TextAlign = ContentAlignment.TopRight
                    If CType(sender, ToolStripButton).Name = "a_center" Then CType(selectObject, Label).TextAlign = ContentAlignment.TopCenter

                    ' This Font constructor keeps the family and size and swaps only the style.
                    If CType(sender, ToolStripButton).Name = "bold" Then CType(selectObject, Label).Font = New Font(CType(selectObject, Label).Font, FontStyle.Bold)
                    If CType(sender, ToolStripButton).Name = "italic" Then CType(selectObject, Label).Font = New Font(CType(selectObject, Label).Font, FontStyle.Italic)
                    If CType(sender, ToolStripButton).Name = "underline" Then CType(selectObject, Label).Font = New Font(CType(selectObject, Label).Font, FontStyle.Underline)
                    If CType(sender, ToolStripButton).Name = "undo" Then CType(selectObject, Label).Font = New Font(CType(selectObject, Label).Font, FontStyle.Regular)
                End If
            Next
        Catch ex As Exception
            ' Reached when the selection is a Label, because the PictureBox cast above failed.
            For Each c As ToolStripItem In tsControl.Items
                If CType(sender, ToolStripButton).Name = "a_left" Then CType(selectObject, Label).TextAlign = ContentAlignment.TopLeft
                If CType(sender, ToolStripButton).Name = "a_right" Then CType(selectObject, Label).TextAlign = ContentAlignment.TopRight
                If CType(sender, ToolStripButton).Name = "a_center" Then CType(selectObject, Label).TextAlign = ContentAlignment.TopCenter

                If CType(sender, ToolStripButton).Name = "bold" Then CType(selectObject, Label).Font = New Font(CType(selectObject, Label).Font, FontStyle.Bold)
                If CType(sender, ToolStripButton).Name = "italic" Then CType(selectObject, Label).Font = New Font(CType(selectObject, Label).Font, FontStyle.Italic)
                If CType(sender, ToolStripButton).Name = "underline" Then CType(selectObject, Label).Font = New Font(CType(selectObject, Label).Font, FontStyle.Underline)
                If CType(sender, ToolStripButton).Name = "undo" Then CType(selectObject, Label).Font = New Font(CType(selectObject, Label).Font, FontStyle.Regular)
            Next
        End Try
    End Sub
    ''' <summary>
    ''' Reads the settings for LibConfig.LocationID. With several rows the last one wins, and with
    ''' none the boxes keep their designer values. A value outside a box's Minimum/Maximum makes the
    ''' assignment throw.
    ''' </summary>
    Public Sub Load_Setting()

        ' The paper type resets to the first entry on every load.
        cmbPaperType.SelectedIndex = 0
        strSQL = "select * from lib_acqdocumentsetting where locationid=" & BelsaVik.Library.LibConfig.LocationID & ""
        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        dt = db.GetRows(strSQL)
        For Each r As DataRow In dt.Rows
            nMarginRight.Value = CDbl(r("marginRight"))
            nMarginLeft.Value = CDbl(r("marginLeft"))
            nWidth.Value = CDbl(r("pageWidth"))
            nHeight.Value = CDbl(r("pageHeight"))
            nMarginTop.Value = CDbl(r("marginTop"))
            nMarginBottom.Value = CDbl(r("marginBottom"))
            ' Setting the logo size raises the ValueChanged handlers, which resize pbLogo before
            ' the download below.
            nLogoHeight.Value = CDbl(r("logoheight"))
            nLogoWidth.Value = CDbl(r("logowidth"))

        Next
        Dim url As String = GetPicParameter()
        Dim myWebClient As WebClient
        Dim myImageStream As MemoryStream
        Try

            If url.ToLower.StartsWith("http://") = False AndAlso url.ToLower.StartsWith("https://") = False Then
                url = "http://" & url
            End If
            myWebClient = New WebClient()
            myImageStream = New MemoryStream(myWebClient.DownloadData(url))
            pbLogo.Image = Image.FromStream(myImageStream)
            ' pbLogo stretches the image to the exact configured size. The header logo uses Zoom
            ' instead and keeps the aspect ratio.
            pbLogo.SizeMode = PictureBoxSizeMode.StretchImage
            pbLogo.Size = New Size(cm2px(nLogoWidth.Value), cm2px(nLogoHeight.Value))
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' 96 pixels per inch divided by 2.54 cm per inch gives about 37.795 px/cm. For example, 2 cm
    ''' gives 75.59, which becomes 76 when passed to Size's Integer parameters.
    ''' </summary>
    Private Function cm2px(cm As Double) As Double
        Dim v As Double = cm * 37.795275593333
        Return v
    End Function
    Private Function GetPicParameter() As String
        Dim file As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try


            ' Both sides are lowered, so the group name matches "Logo" in any case. The fixed file
            ' name "/logo.jpg" is appended to the returned base.
            strSQL = "select download from lib_fileurl where lower(GROUPNAME)=lower('Logo')"
            file = db.GetResult(strSQL) & "/logo.jpg"

            Return file
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim doc As New DocumentLayout
        ' The layout file is resolved relative to the application's install directory.
        doc.docPath = My.Application.Info.DirectoryPath & "\Acquisition\Document\RptReportHeader.rdlc"
        doc.Load_Setting()
        doc.setDocumentLayout(printDoc, False)
    End Sub

    ''' <summary>
    ''' Copies only the chosen font's name and size; its style is dropped. Cancelling leaves both
    ''' fields as they were.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnFont.Click
        Dim ff As New FontDialog
        Dim df As New DialogResult
        df = ff.ShowDialog
        If df = Windows.Forms.DialogResult.OK Then
            txtFontname.Text = ff.Font.Name
            nFontsize.Value = ff.Font.Size
        End If
    End Sub

    ''' <summary>
    ''' Both dimensions are recomputed on either change, so the preview follows the boxes live.
    ''' </summary>
    Private Sub nLogoWidth_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nLogoWidth.ValueChanged
        pbLogo.Size = New Size(cm2px(nLogoWidth.Value), cm2px(nLogoHeight.Value))
    End Sub

    Private Sub nLogoHeight_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nLogoHeight.ValueChanged
        pbLogo.Size = New Size(cm2px(nLogoWidth.Value), cm2px(nLogoHeight.Value))
    End Sub

    ''' <summary>
    ''' Clears the background of every header and logo-panel child, then highlights the clicked
    ''' control. The logo branch matches by reference, not by name.
    ''' </summary>
    Private Sub control_MouseDown(sender As Object, e As MouseEventArgs) Handles วันที่พิมพ์.MouseDown, เลขที่เอกสาร.MouseDown, ชื่อเอกสาร.MouseDown, โลโก้หน่วยงาน.MouseDown
        Try


            If CType(sender, Control) Is โลโก้หน่วยงาน Then
                selectObject = CType(sender, PictureBox)
                For Each c As Control In pnlHeader.Controls
                    c.BackColor = Color.Transparent
                    For Each st As Control In pnlLogo.Controls
                        st.BackColor = Color.Transparent
                    Next
                Next
                CType(sender, PictureBox).BackColor = Color.LightSkyBlue
            Else
                selectObject = CType(sender, Label)
                For Each c As Control In pnlHeader.Controls
                    c.BackColor = Color.Transparent
                    For Each st As Control In pnlLogo.Controls
                        st.BackColor = Color.Transparent
                    Next
                Next
                CType(sender, Label).BackColor = Color.LightSkyBlue
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Callers that show this form modally receive Retry rather than Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
