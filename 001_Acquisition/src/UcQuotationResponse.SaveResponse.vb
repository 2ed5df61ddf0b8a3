Imports System.Data.Common
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

Partial Public Class UcQuotationResponse
    Inherits System.Windows.Forms.UserControl

    Private Function ToSqlNumber(ByVal value As String) As String
        Return CDbl(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function Edit_Response() As Boolean
        Dim strPrice As String = ToSqlNumber(Replace(txtPrice.Text, ",", ""))
        Dim intQuantity As Integer = CInt(txtQuantity.Text)
        Dim strDiscount As String = ((CDbl(Replace(txtPrice.Text, ",", "")) - CDbl(Replace(txtNetPrice.Text, ",", ""))) / CDbl(Replace(txtPrice.Text, ",", "")) * 100).ToString("###0.00", System.Globalization.CultureInfo.InvariantCulture)
        Dim strOffer As String = ToSqlNumber(Replace(txtNetPrice.Text, ",", ""))
        Dim strPriceUntil As String = dtpQuoEnd.Value.ToString("yyyyMMdd")
        Dim strTransferTime As String = ToSqlNumber(txtTransferTime.Text)
        Dim strQuoDate As String = dtpQuoNo.Value.ToString("yyyyMMdd")
        Dim intQTFlag As Integer = 0
        Dim strQuoNo As String = objClass.ReTextToInsert(txtQuoNo.Text)
        Dim strAcqBibID As String = ""

        Dim db As New DbExecute
        Dim dsResponse As New ArrayList
        Try

            For i As Integer = 0 To dgvQuotationResource.Rows.Count - 1 ''' loop 1
                If CBool(dgvQuotationResource.Rows(i).Cells("Colcheck").Value) = True Then
                    Dim dt As New DataTable
                    dsResponse = New ArrayList
                    Dim intQuantityR As Integer = 0
                    Dim strExpr As String = ""
                    strExpr = "acqbibid = " & dgvQuotationResource.Rows(i).Cells("ColACQBIBID").Value.ToString & ""
                    Dim ffRow() As DataRow = rDT.Select(strExpr)
                    strAcqBibID = dgvQuotationResource.Rows(i).Cells("ColACQBIBID").Value.ToString


                    dt = objQuotation.QueryBIBnITEMQuotationResponse(_QTID, dgvQuotationResource.Rows(i).Cells("ColACQBIBID").Value.ToString, _VDID)
                    If dt.Rows.Count > 0 Then
                        intQuantityR = CInt(dt.Rows(0)("quantity").ToString)
                        For k As Integer = 0 To dt.Rows.Count - 1
                            dsResponse.Add(dt.Rows(k)("acqitemid").ToString)
                            ''' loop 2
                        Next
                        Dim n As Integer = 0
                        For Each obj As String In dsResponse
                            strSQL = "DELETE FROM LIB_ACQRESPONSE WHERE QTID=" & _QTID & ""
                            strSQL &= " AND ACQITEMID=" & obj.ToString
                            strSQL &= " AND VDID=" & _VDID
                            db.Execute(strSQL)

                            strSQL = "UPDATE LIB_ACQQUOTATIONLIST SET"
                            strSQL &= " QTFLAG=0"
                            strSQL &= " WHERE ACQITEMID = " & obj.ToString
                            strSQL &= " and qtid=" & _QTID
                            db.Execute(strSQL)

                        Next
                        For Each obj2 As String In dsResponse
                            If intQuantity <= n Then
                                strSQL = "INSERT INTO LIB_ACQRESPONSE (QTID, ACQITEMID, VDID,PRICE, QUANTITY, DISCOUNT, OFFER, " & _
                                 " PRICEUNTIL, TRANSFERTIME, QUODATE,SELECTFLAG,QUONO)"
                                strSQL &= " VALUES("
                                strSQL &= _QTID & ""
                                strSQL &= "," & obj2.ToString
                                strSQL &= "," & _VDID
                                strSQL &= "," & strPrice
                                strSQL &= ",0"
                                strSQL &= "," & strDiscount
                                strSQL &= "," & strOffer
                                strSQL &= "," & strPriceUntil
                                strSQL &= "," & strTransferTime
                                strSQL &= "," & strQuoDate
                                strSQL &= "," & CStr(intQTFlag)
                                strSQL &= ",'" & strQuoNo & "'"
                                strSQL &= ")"
                                db.Execute(strSQL)

                                strSQL = "UPDATE LIB_ACQQUOTATIONLIST SET"
                                strSQL &= " QTFLAG=1"
                                strSQL &= " WHERE ACQITEMID = " & obj2.ToString
                                strSQL &= " and qtid=" & _QTID

                                db.Execute(strSQL)
                            Else
                                strSQL = "INSERT INTO LIB_ACQRESPONSE (QTID, ACQITEMID, VDID,PRICE, QUANTITY, DISCOUNT, OFFER, " & _
                                        " PRICEUNTIL, TRANSFERTIME, QUODATE,SELECTFLAG,QUONO)"
                                strSQL &= " VALUES("
                                strSQL &= _QTID & ""
                                strSQL &= "," & obj2.ToString
                                strSQL &= "," & _VDID
                                strSQL &= "," & strPrice
                                strSQL &= ",1"
                                strSQL &= "," & strDiscount
                                strSQL &= "," & strOffer
                                strSQL &= "," & strPriceUntil
                                strSQL &= "," & strTransferTime
                                strSQL &= "," & strQuoDate
                                strSQL &= "," & CStr(intQTFlag)
                                strSQL &= ",'" & strQuoNo & "'"
                                strSQL &= ")"
                                db.Execute(strSQL)

                                strSQL = "UPDATE LIB_ACQQUOTATIONLIST SET"
                                strSQL &= " QTFLAG=1"
                                strSQL &= " WHERE ACQITEMID = " & obj2.ToString
                                strSQL &= " and qtid=" & _QTID
                                db.Execute(strSQL)
                            End If
                            n += 1
                        Next
                        MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        dgvQuotationResource.Rows.RemoveAt(i)
                        If CheckResource(_QTID) = True Then
                            strSQL = "update LIB_ACQSENDQUO set qtflag=1"
                            strSQL &= " where qtid=" & _QTID
                            strSQL &= " and vdid=" & _VDID
                            db.Execute(strSQL)
                        End If
                        If CheckResource(_QTID) = True AndAlso CheckQuantity(strAcqBibID) = True Then
                            strSQL = "update LIB_ACQQUOTATION set qtflag=1"
                            strSQL &= " where qtid=" & _QTID
                            db.Execute(strSQL)
                        End If

                        If CheckQuantity(strAcqBibID) = True Then
                            For Each obj3 As String In dsResponse
                                strSQL = "update lib_acqitem set processid=404"
                                strSQL &= " where acqitemid=" & obj3.ToString
                                db.Execute(strSQL)
                            Next
                        End If

                        If dgvQuotationResource.Rows.Count = 0 Then Exit For
                        dgvQuotationResource.Rows(0).Cells("Colcheck").Value = True
                        txtPrice.Clear()
                        txtPrice.Select()
                        txtNetPrice.Clear()
                        Return True
                    End If

                End If

            Next

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 16, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            db.CloseConn()
        End Try
    End Function

    Private Function Save_Response() As Boolean
        Dim strPrice As String = ToSqlNumber(Replace(txtPrice.Text, ",", ""))
        Dim intQuantity As Integer = CInt(txtQuantity.Text)
        Dim strDiscount As String = ((CDbl(Replace(txtPrice.Text, ",", "")) - CDbl(Replace(txtNetPrice.Text, ",", ""))) / CDbl(Replace(txtPrice.Text, ",", "")) * 100).ToString("###0.00", System.Globalization.CultureInfo.InvariantCulture)
        Dim strOffer As String = ToSqlNumber(Replace(txtNetPrice.Text, ",", ""))
        Dim strPriceUntil As String = dtpQuoEnd.Value.ToString("yyyyMMdd")
        Dim strTransferTime As String = ToSqlNumber(txtTransferTime.Text)
        Dim strQuoDate As String = dtpQuoNo.Value.ToString("yyyyMMdd")
        Dim intQTFlag As Integer = 0
        Dim strQuoNo As String = objClass.ReTextToInsert(txtQuoNo.Text)
        Dim strAcqBibID As String = ""

        Dim db As New DbExecute
        Dim dsResponse As New ArrayList
        Try

            For i As Integer = 0 To dgvQuotationResource.Rows.Count - 1
                If CBool(dgvQuotationResource.Rows(i).Cells("Colcheck").Value) = True Then
                    Dim dt As New DataTable
                    dsResponse = New ArrayList
                    Dim intQuantityR As Integer = 0
                    Dim strExpr As String = ""
                    strExpr = "acqbibid = " & dgvQuotationResource.Rows(i).Cells("ColACQBIBID").Value.ToString & ""
                    Dim ffRow() As DataRow = rDT.Select(strExpr)
                    strAcqBibID = dgvQuotationResource.Rows(i).Cells("ColACQBIBID").Value.ToString


                    dt = objQuotation.QueryBIBnITEMQuotationResponse(_QTID, dgvQuotationResource.Rows(i).Cells("ColACQBIBID").Value.ToString, _VDID)
                    If dt.Rows.Count > 0 Then
                        intQuantityR = CInt(dt.Rows(0)("quantity").ToString)
                        For k As Integer = 0 To dt.Rows.Count - 1
                            dsResponse.Add(dt.Rows(k)("acqitemid").ToString)

                        Next
                        Dim n As Integer = 0
                        For Each obj As String In dsResponse
                            If intQuantity <= n Then
                                strSQL = "INSERT INTO LIB_ACQRESPONSE (QTID, ACQITEMID, VDID,PRICE, QUANTITY, DISCOUNT, OFFER, " & _
                                        " PRICEUNTIL, TRANSFERTIME, QUODATE,SELECTFLAG,QUONO)"
                                strSQL &= " VALUES("
                                strSQL &= _QTID & ""
                                strSQL &= "," & obj.ToString
                                strSQL &= "," & _VDID
                                strSQL &= "," & strPrice
                                strSQL &= ",0"
                                strSQL &= "," & strDiscount
                                strSQL &= "," & strOffer
                                strSQL &= "," & strPriceUntil
                                strSQL &= "," & strTransferTime
                                strSQL &= "," & strQuoDate
                                strSQL &= "," & CStr(intQTFlag)
                                strSQL &= ",'" & strQuoNo & "'"
                                strSQL &= ")"
                                db.Execute(strSQL)

                                strSQL = "UPDATE LIB_ACQQUOTATIONLIST SET"
                                strSQL &= " QTFLAG=1"
                                strSQL &= " WHERE ACQITEMID = " & obj.ToString
                                strSQL &= " and qtid=" & _QTID

                                db.Execute(strSQL)
                            Else
                                strSQL = "INSERT INTO LIB_ACQRESPONSE (QTID, ACQITEMID, VDID,PRICE, QUANTITY, DISCOUNT, OFFER, " & _
                                        " PRICEUNTIL, TRANSFERTIME, QUODATE,SELECTFLAG,QUONO)"
                                strSQL &= " VALUES("
                                strSQL &= _QTID & ""
                                strSQL &= "," & obj.ToString
                                strSQL &= "," & _VDID
                                strSQL &= "," & strPrice
                                strSQL &= ",1"
                                strSQL &= "," & strDiscount
                                strSQL &= "," & strOffer
                                strSQL &= "," & strPriceUntil
                                strSQL &= "," & strTransferTime
                                strSQL &= "," & strQuoDate
                                strSQL &= "," & CStr(intQTFlag)
                                strSQL &= ",'" & strQuoNo & "'"
                                strSQL &= ")"
                                db.Execute(strSQL)

                                strSQL = "UPDATE LIB_ACQQUOTATIONLIST SET"
                                strSQL &= " QTFLAG=1"
                                strSQL &= " WHERE ACQITEMID = " & obj.ToString
                                strSQL &= " and qtid=" & _QTID
                                db.Execute(strSQL)
                            End If
                            n += 1
                        Next
                        MessageBox.Show("บันทึกข้อมูลเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        dgvQuotationResource.Rows.RemoveAt(i)
                        If CheckResource(_QTID) = True Then
                            strSQL = "update LIB_ACQSENDQUO set qtflag=1"
                            strSQL &= " where qtid=" & _QTID
                            strSQL &= " and vdid=" & _VDID
                            db.Execute(strSQL)
                        End If
                        If CheckResource(_QTID) = True AndAlso CheckQuantity(strAcqBibID) = True Then
                            strSQL = "update LIB_ACQQUOTATION set qtflag=1"
                            strSQL &= " where qtid=" & _QTID
                            db.Execute(strSQL)
                        End If

                        If CheckQuantity(strAcqBibID) = True Then
                            For Each obj2 As String In dsResponse
                                strSQL = "update lib_acqitem set processid=404"
                                strSQL &= " where acqitemid=" & obj2.ToString
                                db.Execute(strSQL)
                            Next
                        End If
                        If dgvQuotationResource.Rows.Count = 0 Then Exit For
                        dgvQuotationResource.Rows(0).Cells("Colcheck").Value = True
                        txtPrice.Clear()
                        txtPrice.Select()
                        txtNetPrice.Clear()
                        Return True
                    End If

                End If

            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 17, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            db.CloseConn()
        End Try
    End Function

    ''' <summary>
    ''' The vendor's quotation as typed is complete and consistent (its number, dates, delivery days,
    ''' prices and a quantity within the copies asked for); otherwise says what is wrong.
    ''' </summary>
    Private Function ResponseValid() As Boolean
        Dim today As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim msg As String = ""
        If txtNetPrice.Text = "" Then txtNetPrice.Text = txtPrice.Text
        If txtPrice.Text = "" Then txtPrice.Text = txtNetPrice.Text
        If txtQuoNo.Text = "" Then
            msg = "ระบุเลขที่ใบเสนอราคา"
        ElseIf dtpQuoNo.Value.ToString("yyyyMMdd") > today Then
            msg = "เลือกวันที่ของใบเสนอราคาไม่ถูกต้อง"
        ElseIf Val(txtTransferTime.Text) = 0 Then
            msg = "ระบุจำนวนวันที่ส่งสินค้าให้ถูกต้อง"
        ElseIf dtpQuoEnd.Value.ToString("yyyyMMdd") <= today Then
            msg = "เลือกวันที่สิ้นสุดการยืนราคาไม่ถูกต้อง"
        ElseIf txtPrice.Text = "" Then
            msg = "ระบุราคาเต็มหรือราคาสุทธิ"
        ElseIf CDbl(txtPrice.Text) <= 0 OrElse CDbl(txtNetPrice.Text) <= 0 Then
            msg = "ระบุราคามากกว่า 0"
        ElseIf CDbl(txtPrice.Text) < CDbl(txtNetPrice.Text) Then
            msg = "ราคาเต็มน้อยกว่าราคาสุทธิ"
        ElseIf Not IsNumeric(txtQuantity.Text) OrElse Val(txtQuantity.Text) <= 0 OrElse Val(txtQuantity.Text) > Val(sumQTY) Then
            msg = BelsaVik.MessageLanguage.getMessage(Me.GetType, "ระบุจำนวนไม่เกิน {0}", sumQTY)
        End If
        If msg = "" Then Return True
        MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, msg), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        If _VDID = "" OrElse dgvQuotationResource.RowCount = 0 Then Exit Sub
        If Not ResponseValid() Then Exit Sub
        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ต้องการบันทึกข้อมูลการเสนอราคาหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Save_Response()
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEdit.Click
        If _VDID = "" OrElse dgvQuotationResource.RowCount = 0 Then Exit Sub
        If Not ResponseValid() Then Exit Sub
        If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ต้องการแก้ไขข้อมูลการเสนอราคาหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Edit_Response()
        End If
    End Sub

End Class
