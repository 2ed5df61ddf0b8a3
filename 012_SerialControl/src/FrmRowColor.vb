''' <summary>
''' Lets the user edit eleven colors that are loaded from an XML file under the application folder
''' and written back to that file when OK is pressed. New builds the controls, then ReadColor fills
''' the Color fields and paints two buttons per color. Clicking a plain button opens a color picker
''' on that button. Clicking its partner, whose name ends in D and which keeps the loaded color,
''' copies that color back onto the plain button. BtnOK saves the plain buttons' colors through
''' WriteColor and closes with OK, while BtnClose closes with Cancel and leaves the file untouched.
''' </summary>
Public Class FrmRowColor
    Const formID = 43
    ''' <summary>
    ''' The fields hold each color between load and save: ReadColor fills them from the file, the D
    ''' handlers set them on restore, and WriteColor overwrites them from the plain buttons before
    ''' writing.
    ''' </summary>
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
    Dim Color74 As Color
    ''' <summary>
    ''' ReadColor and WriteColor both use Path plus "\SerialControl\SrlRowColor.xml", so the form
    ''' reads back exactly the file it saves.
    ''' </summary>
    Dim Path As String = My.Application.Info.DirectoryPath

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent because ReadColor paints the buttons. A missing or
        ' malformed file makes the exception leave New before any button is colored.
        ReadColor()
    End Sub

    ''' <summary>
    ''' The picker starts on the button's current color. Cancelling leaves the color unchanged, and
    ''' a chosen color changes only the button until WriteColor copies it into the field.
    ''' </summary>
    Private Sub ChangeColor(ByVal Btn As Button)
        Dim ColorDlg As New ColorDialog
        ColorDlg.Color = Btn.BackColor

        If ColorDlg.ShowDialog() = DialogResult.OK Then
            Btn.BackColor = ColorDlg.Color
        End If
    End Sub

    Private Sub ReadColor()
        Dim reader As New System.Xml.XmlTextReader(Path & "\SerialControl\SrlRowColor.xml")
        Try
        reader.XmlResolver = Nothing
        ' For the unindented layout that WriteColor produces, these four reads pass the XML
        ' declaration, System and ParameterInfo and stop on Color28. ReadElementString then checks
        ' each element name and moves to the next element, so the file must list the colors in
        ' exactly this order.
        reader.Read()
        reader.Read()
        reader.Read()
        reader.Read()
        ' FromHtml accepts the strings that ToHtml writes, so colors survive the round trip. For
        ' example, Color.Red is saved as "Red" and read back as Red, and a custom color saved as
        ' "#1E90A0" is read back with the same components.
        Color28 = ColorTranslator.FromHtml(reader.ReadElementString("Color28"))
        Color29 = ColorTranslator.FromHtml(reader.ReadElementString("Color29"))
        Color30 = ColorTranslator.FromHtml(reader.ReadElementString("Color30"))
        Color31 = ColorTranslator.FromHtml(reader.ReadElementString("Color31"))
        Color41 = ColorTranslator.FromHtml(reader.ReadElementString("Color41"))
        Color46 = ColorTranslator.FromHtml(reader.ReadElementString("Color46"))
        Color47 = ColorTranslator.FromHtml(reader.ReadElementString("Color47"))
        Color48 = ColorTranslator.FromHtml(reader.ReadElementString("Color48"))
        Color49 = ColorTranslator.FromHtml(reader.ReadElementString("Color49"))
        Color57 = ColorTranslator.FromHtml(reader.ReadElementString("Color57"))
        Color74 = ColorTranslator.FromHtml(reader.ReadElementString("Color74"))
        Finally
            reader.Close()
        End Try

        ' Each color goes onto both buttons. The D button is changed nowhere else in this form, so
        ' it keeps the loaded value for restoring.
        Btn28.BackColor = Color28
        Btn28D.BackColor = Color28
        Btn29.BackColor = Color29
        Btn29D.BackColor = Color29
        Btn30.BackColor = Color30
        Btn30D.BackColor = Color30
        Btn31.BackColor = Color31
        Btn31D.BackColor = Color31
        Btn41.BackColor = Color41
        Btn41D.BackColor = Color41
        Btn46.BackColor = Color46
        Btn46D.BackColor = Color46
        Btn47.BackColor = Color47
        Btn47D.BackColor = Color47
        Btn48.BackColor = Color48
        Btn48D.BackColor = Color48
        Btn49.BackColor = Color49
        Btn49D.BackColor = Color49
        Btn57.BackColor = Color57
        Btn57D.BackColor = Color57
        Btn74.BackColor = Color74
        Btn74D.BackColor = Color74

    End Sub

    Private Sub WriteColor()
        ' The plain buttons are the source of truth here. A D click has already copied its color
        ' onto the plain button, so that restore is saved too.
        Color28 = Btn28.BackColor
        Color29 = Btn29.BackColor
        Color30 = Btn30.BackColor
        Color31 = Btn31.BackColor
        Color41 = Btn41.BackColor
        Color46 = Btn46.BackColor
        Color47 = Btn47.BackColor
        Color48 = Btn48.BackColor
        Color49 = Btn49.BackColor
        Color57 = Btn57.BackColor
        Color74 = Btn74.BackColor

        ' The file is overwritten without indentation, which keeps the node layout that the fixed
        ' reads in ReadColor expect. The element order below must match the order ReadColor reads.
        Dim writer As New System.Xml.XmlTextWriter(Path & "\SerialControl\SrlRowColor.xml", System.Text.Encoding.UTF8)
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
        writer.WriteElementString("Color74", ColorTranslator.ToHtml(Color74))
        writer.WriteEndElement()
        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()
    End Sub


#Region "Event"

    Private Sub Btn28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn28.Click

        ChangeColor(sender)
    End Sub

    ''' <summary>
    ''' Restores the color read at load time, discarding any pick made with the color dialog for
    ''' this row. The other D handlers below do the same for their own colors.
    ''' </summary>
    Private Sub Btn28D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn28D.Click
        Color28 = Btn28D.BackColor
        Btn28.BackColor = Btn28D.BackColor
    End Sub

    Private Sub Btn30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn30.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn30D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn30D.Click
        Color30 = Btn30D.BackColor
        Btn30.BackColor = Btn30D.BackColor
    End Sub

    Private Sub Btn29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn29.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn29D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn29D.Click
        Color29 = Btn29D.BackColor
        Btn29.BackColor = Btn29D.BackColor
    End Sub

    Private Sub Btn31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn31.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn31D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn31D.Click
        Color31 = Btn31D.BackColor
        Btn31.BackColor = Btn31D.BackColor
    End Sub

    Private Sub Btn49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn49.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn49D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn49D.Click
        Color49 = Btn49D.BackColor
        Btn49.BackColor = Btn49D.BackColor
    End Sub

    Private Sub Btn41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn41.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn41D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn41D.Click
        Color41 = Btn41D.BackColor
        Btn41.BackColor = Btn41D.BackColor
    End Sub

    Private Sub Btn46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn46.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn46D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn46D.Click
        Color46 = Btn46D.BackColor
        Btn46.BackColor = Btn46D.BackColor
    End Sub

    Private Sub Btn47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn47.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn47D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn47D.Click
        Color47 = Btn47D.BackColor
        Btn47.BackColor = Btn47D.BackColor
    End Sub

    Private Sub Btn48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn48.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn48D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn48D.Click
        Color48 = Btn48D.BackColor
        Btn48.BackColor = Btn48D.BackColor
    End Sub

    Private Sub Btn57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn57.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn57D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn57D.Click
        Color57 = Btn57D.BackColor
        Btn57.BackColor = Btn57D.BackColor
    End Sub

    Private Sub Btn74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn74.Click
        ChangeColor(sender)
    End Sub

    Private Sub Btn74D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn74D.Click
        Color74 = Btn74D.BackColor
        Btn74.BackColor = Btn74D.BackColor
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        ' On a form shown with ShowDialog, setting DialogResult closes the form. Unsaved picks are
        ' dropped and the file stays as it was.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        WriteColor()
        ' The file is written before the result is set, so a caller that sees OK can reload the
        ' saved colors. If WriteColor throws, DialogResult is never set and the form stays open.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub SrlFrmRowColor_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focusing OK on show makes Enter save and close by default.
        BtnOK.Select()
    End Sub

#End Region

End Class
