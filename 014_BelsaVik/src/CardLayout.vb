Imports System.Drawing.Printing
Imports System.Globalization
Imports <xmlns="http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition">
Imports <xmlns:rd="http://schemas.microsoft.com/SQLServer/reporting/reportdesigner">

''' <summary>
''' Writes the patron card report, PolicyManagement/CardTemplate.rdlc, from a card template laid
''' out on a panel: one card for each row of DataSet1 (the Card table the card screens fill), as
''' large as the panel, with its labels and pictures where they stand on it and its background,
''' and as many cards across the page as the print document's paper and margins hold.
''' PhotoPadding moves the photo within its box, so a photo of another shape sits centred.
''' </summary>
Public Class CardLayout
    Public Property PhotoPadding As New Padding(0)

    ''' <summary>The columns of the Card table.</summary>
    Private Shared ReadOnly cardFields() As String = {"Photo", "Barcode", "MemberName", "MemberID", "Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "expiredate", "Background"}

    ''' <summary>The column each control of the template shows; other labels show their own text.</summary>
    Private Shared ReadOnly fieldOf As New Dictionary(Of String, String) From {
        {"รูปถ่าย", "Photo"}, {"แถบบาร์โค๊ด", "Barcode"}, {"ชื่อสมาชิก", "MemberName"}, {"รหัสสมาชิก", "MemberID"},
        {"ข้อความ1", "Text1"}, {"ข้อความ2", "Text2"}, {"ข้อความ3", "Text3"}, {"ข้อความ4", "Text4"},
        {"ข้อความ5", "Text5"}, {"ข้อความ6", "Text6"}, {"expiredate", "expiredate"}}

    Private dpi As Single = 96

    Public Sub setReportLayout(ByVal panel As Panel, ByVal printDoc As PrintDocument)
        Using g As Graphics = panel.CreateGraphics
            dpi = g.DpiX
        End Using
        Dim items As New List(Of XElement)
        For i As Integer = 0 To panel.Controls.Count - 1
            Dim c As Control = panel.Controls(i)
            Dim field As String = If(fieldOf.ContainsKey(c.Name), fieldOf(c.Name), Nothing)
            If TypeOf c Is PictureBox Then
                If field IsNot Nothing Then items.Add(imageItem(c, field))
            Else
                items.Add(textItem(c, If(field Is Nothing, c.Text, "=Fields!" & field & ".Value"), If(field, "Label" & i)))
            End If
        Next

        ' Paper sizes and margins are in hundredths of an inch, the paper given upright.
        Dim page As PageSettings = printDoc.DefaultPageSettings
        Dim pageWidth As Double = If(page.Landscape, page.PaperSize.Height, page.PaperSize.Width) / 100 * 2.54
        Dim pageHeight As Double = If(page.Landscape, page.PaperSize.Width, page.PaperSize.Height) / 100 * 2.54
        Dim across As Integer = Math.Max(1, CInt(Math.Floor((pageWidth - (page.Margins.Left + page.Margins.Right) / 100 * 2.54) / (panel.Width / dpi * 2.54))))

        Dim report As XElement =
            <Report>
                <Body>
                    <ReportItems>
                        <Tablix Name="Cards">
                            <TablixBody>
                                <TablixColumns><TablixColumn><Width><%= cm(panel.Width) %></Width></TablixColumn></TablixColumns>
                                <TablixRows>
                                    <TablixRow>
                                        <Height><%= cm(panel.Height) %></Height>
                                        <TablixCells><TablixCell><CellContents>
                                            <Rectangle Name="Card">
                                                <ReportItems><%= items %></ReportItems>
                                                <Style>
                                                    <BackgroundColor><%= color(panel.BackColor) %></BackgroundColor>
                                                    <BackgroundImage>
                                                        <Source>Database</Source>
                                                        <Value>=Fields!Background.Value</Value>
                                                        <MIMEType>image/png</MIMEType>
                                                        <BackgroundRepeat>Clip</BackgroundRepeat>
                                                    </BackgroundImage>
                                                </Style>
                                            </Rectangle>
                                        </CellContents></TablixCell></TablixCells>
                                    </TablixRow>
                                </TablixRows>
                            </TablixBody>
                            <TablixColumnHierarchy><TablixMembers><TablixMember/></TablixMembers></TablixColumnHierarchy>
                            <TablixRowHierarchy><TablixMembers><TablixMember><Group Name="Details"/></TablixMember></TablixMembers></TablixRowHierarchy>
                            <DataSetName>DataSet1</DataSetName>
                            <Top>0cm</Top><Left>0cm</Left>
                            <Height><%= cm(panel.Height) %></Height>
                            <Width><%= cm(panel.Width) %></Width>
                        </Tablix>
                    </ReportItems>
                    <Height><%= cm(panel.Height) %></Height>
                </Body>
                <Width><%= cm(panel.Width) %></Width>
                <Page>
                    <PageWidth><%= length(pageWidth) %></PageWidth>
                    <PageHeight><%= length(pageHeight) %></PageHeight>
                    <LeftMargin><%= length(page.Margins.Left / 100 * 2.54) %></LeftMargin>
                    <RightMargin><%= length(page.Margins.Right / 100 * 2.54) %></RightMargin>
                    <TopMargin><%= length(page.Margins.Top / 100 * 2.54) %></TopMargin>
                    <BottomMargin><%= length(page.Margins.Bottom / 100 * 2.54) %></BottomMargin>
                    <Columns><%= across %></Columns>
                    <ColumnSpacing>0cm</ColumnSpacing>
                </Page>
                <DataSources>
                    <DataSource Name="Card">
                        <ConnectionProperties>
                            <DataProvider>System.Data.DataSet</DataProvider>
                            <ConnectString>/* Local Connection */</ConnectString>
                        </ConnectionProperties>
                    </DataSource>
                </DataSources>
                <DataSets>
                    <DataSet Name="DataSet1">
                        <Query><DataSourceName>Card</DataSourceName><CommandText>/* Local Query */</CommandText></Query>
                        <Fields><%= From f In cardFields Select
                                    <Field Name=<%= f %>>
                                        <DataField><%= f %></DataField>
                                        <rd:TypeName><%= If(f = "Photo" OrElse f = "Barcode" OrElse f = "Background", "System.Byte[]", "System.String") %></rd:TypeName>
                                    </Field> %></Fields>
                    </DataSet>
                </DataSets>
                <rd:ReportUnitType>Cm</rd:ReportUnitType>
            </Report>

        Dim path As String = My.Application.Info.DirectoryPath & "/PolicyManagement/CardTemplate.rdlc"
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        report.Save(path)
    End Sub

    Private Function textItem(ByVal c As Control, ByVal value As String, ByVal name As String) As XElement
        Dim label As Label = TryCast(c, Label)
        Dim align As String = If(label Is Nothing, "TopLeft", label.TextAlign.ToString)
        Return <Textbox Name=<%= name %>>
                   <Paragraphs><Paragraph>
                       <TextRuns><TextRun>
                           <Value><%= value %></Value>
                           <Style>
                               <FontFamily><%= c.Font.FontFamily.Name %></FontFamily>
                               <FontSize><%= c.Font.SizeInPoints.ToString(CultureInfo.InvariantCulture) %>pt</FontSize>
                               <FontWeight><%= If(c.Font.Bold, "Bold", "Normal") %></FontWeight>
                               <FontStyle><%= If(c.Font.Italic, "Italic", "Normal") %></FontStyle>
                               <TextDecoration><%= If(c.Font.Underline, "Underline", "None") %></TextDecoration>
                               <Color><%= color(c.ForeColor) %></Color>
                           </Style>
                       </TextRun></TextRuns>
                       <Style><TextAlign><%= If(align.EndsWith("Center"), "Center", If(align.EndsWith("Right"), "Right", "Left")) %></TextAlign></Style>
                   </Paragraph></Paragraphs>
                   <%= bounds(c) %>
                   <Style>
                       <VerticalAlign><%= If(align.StartsWith("Middle"), "Middle", If(align.StartsWith("Bottom"), "Bottom", "Top")) %></VerticalAlign>
                       <BackgroundColor><%= color(c.BackColor) %></BackgroundColor>
                       <PaddingLeft>0pt</PaddingLeft><PaddingRight>0pt</PaddingRight><PaddingTop>0pt</PaddingTop><PaddingBottom>0pt</PaddingBottom>
                   </Style>
               </Textbox>
    End Function

    Private Function imageItem(ByVal c As Control, ByVal field As String) As XElement
        Dim pad As Padding = If(field = "Photo", PhotoPadding, New Padding(0))
        Return <Image Name=<%= field %>>
                   <Source>Database</Source>
                   <Value>=Fields!<%= field %>.Value</Value>
                   <MIMEType>image/png</MIMEType>
                   <Sizing><%= If(field = "Photo", "FitProportional", "Fit") %></Sizing>
                   <%= bounds(c) %>
                   <Style>
                       <PaddingLeft><%= pt(pad.Left) %></PaddingLeft><PaddingRight><%= pt(pad.Right) %></PaddingRight>
                       <PaddingTop><%= pt(pad.Top) %></PaddingTop><PaddingBottom><%= pt(pad.Bottom) %></PaddingBottom>
                   </Style>
               </Image>
    End Function

    ''' <summary>Where the control stands on the card, and whether it shows.</summary>
    Private Function bounds(ByVal c As Control) As XElement()
        Return {<Top><%= cm(c.Top) %></Top>, <Left><%= cm(c.Left) %></Left>, <Height><%= cm(c.Height) %></Height>, <Width><%= cm(c.Width) %></Width>,
                <Visibility><Hidden><%= If(c.Visible, "false", "true") %></Hidden></Visibility>}
    End Function

    Private Function cm(ByVal px As Integer) As String
        Return length(px / dpi * 2.54)
    End Function

    Private Function pt(ByVal px As Integer) As String
        Return (px / dpi * 72).ToString("0.##", CultureInfo.InvariantCulture) & "pt"
    End Function

    Private Shared Function length(ByVal centimetres As Double) As String
        Return centimetres.ToString("0.###", CultureInfo.InvariantCulture) & "cm"
    End Function

    Private Shared Function color(ByVal c As Color) As String
        If c.A = 0 Then Return "Transparent"
        Return "#" & c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
    End Function
End Class
