' Rebuilds the invoice logo and stores the slip's paper width and margins for the template being
' edited. displayOrHideLogo builds one docked logo button in pnlPic from the part-1 row whose
' display is "Logo", and in Modified mode it then saves the layout and reloads the template data
' and view. SaveAndDisplay converts the centimetre inputs to pixels, updates lib_cirinvdtemplate
' for invdtemplateid and then resizes pnlPaperpage. Both converters use the 96 pixels per inch
' scale.
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmInvoice
    Inherits BelsaVik._inheritForm

    Public Enum PrintType
        None
        A4
        Slip
    End Enum
    Public Sub displayOrHideLogo(ByVal IsDisplay As Boolean)
        Dim drLogo() As DataRow
        ' Only rows whose INVDPART is 1 are checked; if none of them is "Logo", pnlPic is left as
        ' it was.
        drLogo = dtTemplateData.Select("INVDPART = 1")
        For Each dr As DataRow In drLogo
            If dr("display").ToString = "Logo" Then 'logo
                pnlPic.Visible = True
                ' The panel is emptied before the new button is added, so repeated calls do not
                ' stack logo buttons.
                ClearAndDispose(pnlPic)

                Dim btnPic As New Button
                ' The button created on the line above is replaced by the one PrepareLogo returns,
                ' with IsDisplay passed on to it.
                btnPic = PrepareLogo(dr, False, IsDisplay)
                AddHandler btnPic.Click, AddressOf Me.btnPic_Click
                pnlPic.Controls.Add(btnPic)
                btnPic.Dock = DockStyle.Fill
                pnlPic.Dock = DockStyle.Top
            End If
        Next

        If openMode = BelsaVik.OpenMode.Modified Then
            savelayout()
            Load_TemplateData(invdtemplateid)
            Load_TemplateView(invdtemplateid, False)
        End If
    End Sub

    Public Function SaveAndDisplay() As Boolean
        Dim intSlipwidth As Double
        Dim tmpDB As New BelsaVik.Database.DbExecute
        Try
            ' An empty width leaves intSlipwidth at 0, so the paper panel later becomes 0 pixels
            ' wide. Non-numeric text makes CDbl throw, and the Catch then returns False.
            If txtSlipWidth.Text <> "" Then intSlipwidth = CDbl(txtSlipWidth.Text)

            If txtMGLeft.Text <> "" Then
                mgLeftPX = cm2Pixel(CDbl(txtMGLeft.Text))
            Else
                mgLeftPX = 0
            End If

            If txtMGRight.Text <> "" Then
                mgRightPX = cm2Pixel(CDbl(txtMGRight.Text))
            Else
                mgRightPX = 0
            End If

            If txtMGTop.Text <> "" Then
                mgTopPX = cm2Pixel(CDbl(txtMGTop.Text))
            Else
                mgTopPX = 0
            End If

            If txtMGbottom.Text <> "" Then
                mgBottomPX = cm2Pixel(CDbl(txtMGbottom.Text))
            Else
                mgBottomPX = 0
            End If

            ' The order is left;top;right;bottom, so a 1 cm left margin with no other margins
            ' gives "37.795276;0;0;0".
            Dim padding As String = mgLeftPX & ";" & mgTopPX & ";" & mgRightPX & ";" & mgBottomPX

            PaperwidthPX = cm2Pixel(intSlipwidth)

            strSQL = "update lib_cirinvdtemplate set papersize = :papersize, padding = :padding"
            strSQL &= " where cirinvdtempid = :cirinvdtempid"
            tmpDB.Execute(strSQL, _
                          New BelsaVik.Database.SQLParam(":papersize", PaperwidthPX.ToString, OracleDbType.Varchar2, 100), _
                          New BelsaVik.Database.SQLParam(":padding", padding, OracleDbType.Varchar2, 100), _
                          New BelsaVik.Database.SQLParam(":cirinvdtempid", invdtemplateid, OracleDbType.Varchar2, 100))

            ' When the update fails, the method returns before the panel is resized, so the screen
            ' does not show a setting that was not saved.
            If tmpDB.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 15, "1") & vbCrLf & "ตั้งค่าหน้ากระดาษไม่สำเร็จ " & tmpDB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            pnlPaperpage.Width = PaperwidthPX
            pnlPaperpage.Padding = New Padding(mgLeftPX, mgTopPX, mgRightPX, mgBottomPX)

            pnlPaperpage.Refresh()
            pnlPrintarea.Refresh()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 15, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True

    End Function
    Private Function cm2Pixel(ByVal cm As Double) As Double
        Return cm * 37.795276 '1 cm = 37.795276 pixel
    End Function
    Private Function Pixel2Cm(ByVal Pixel As Double) As Double
        Return Pixel * 0.02645833 '1 pixel = 0.02645833 cm

    End Function

End Class
