Partial Public Class UcNoReceiptOrder
    Inherits System.Windows.Forms.UserControl

    Private Sub Query_AcqItem(ByVal type As String, ByVal key As String, ByVal tabno As Integer)
        Dim db As New BelsaVik.Database.DbExecute
        Try

            txtINVCode.Enabled = True
            txtReceiptNo.Enabled = True
            btnBrowse.Enabled = True

            strSQL = "select * from (SELECT bib.acqbibid,"
            strSQL += " COUNT(i.acqitemid) AS reqQty,"
            strSQL += " NVL(i.price,0)     AS price,"
            strSQL += " NVL(i.netprice,0)  AS netprice,"
            strSQL += "  NVL(i.discount,0)  AS discount,"
            strSQL += " Bib.TITLE"
            strSQL += " || ' / '"
            strSQL += " || Bib.AUTHOR AS TITLE,"
            strSQL += "  bib.isbn"
            strSQL += " FROM lib_acqitem i,"
            strSQL += " lib_acqbib bib"
            strSQL += "  WHERE(i.acqbibid = bib.acqbibid)"
            strSQL += " AND i.PROCESSID in (602,603)"
            strSQL += " AND i.acqitemid IN"

            If type = "vd" Or type = "po" Then
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM lib_acqorderitem oi"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                If type = "vd" And key <> "0" Then strSQL += " and i.vdid = (select vdid from lib_acqvendor v where vdid=i.vdid and vdid=" & key & ")"
                If type = "po" And key <> "0" Then strSQL += " and i.acqitemid in (select acqitemid from lib_acqorderitem oi where acqitemid=i.acqitemid and oi.orderid=" & key & ")"
            End If
            If type = "brc" And key <> "0" Then
                strSQL += " (select acqitemid"
                strSQL += " from lib_acqborrowingitem bi"
                strSQL += " where(acqitemid = i.acqitemid)"
                strSQL += "  and i.acqitemid IN"
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM lib_acqborrowingitem bi"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                strSQL += " AND bi.brcid ='" & key & "')"
            End If

            If type = "crt" And key <> "0" Then
                strSQL += " (select acqitemid"
                strSQL += " from LIB_ACQCASHREQUISTIONITEM ci"
                strSQL += " where(acqitemid = i.acqitemid)"
                strSQL += "  and i.acqitemid IN"
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM LIB_ACQCASHREQUISTIONITEM ci"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                strSQL += " AND ci.crtid ='" & key & "')"
            End If
            strSQL += " )"

            If cmbLocation.SelectedValue <> "9999" Then strSQL += " and i.locationid=" & cmbLocation.SelectedValue.ToString

            strSQL += " GROUP BY bib.acqbibid,"
            strSQL += "  NVL(i.price,0) ,"
            strSQL += " NVL(i.netprice,0),"
            strSQL += " NVL(i.discount,0) ,"
            strSQL += "  Bib.TITLE"
            strSQL += " || ' / '"
            strSQL += " || Bib.AUTHOR ,"
            strSQL += " bib.isbn"
            strSQL += " ORDER BY title"
            strSQL += " )a,"
            strSQL += " ("
            strSQL += " SELECT bib.acqbibid,"
            strSQL += " count(e.acqitemid) as recpQty,e.excno,iv.invcode,iv.invdate"
            strSQL += " FROM lib_acqitem i,"
            strSQL += " lib_acqbib bib"
            strSQL += " ,lib_acqexamine e"
            strSQL += ",lib_acqinvoice iv"
            strSQL += " WHERE(i.acqbibid = bib.acqbibid)"
            strSQL += " and i.acqitemid=e.acqitemid"
            strSQL += "  and i.examineflag=0"
            strSQL += " and e.invid=iv.invid"
            strSQL += " and e.status=0"
            strSQL += " AND i.acqitemid IN"


            If type = "brc" And key <> "0" Then
                strSQL += " (select acqitemid"
                strSQL += " from lib_acqborrowingitem bi"
                strSQL += " where(acqitemid = i.acqitemid)"
                strSQL += "  and i.acqitemid IN"
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM lib_acqborrowingitem bi"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                strSQL += " AND bi.brcid ='" & key & "')"
            End If

            If type = "crt" And key <> "0" Then
                strSQL += " (select acqitemid"
                strSQL += " from LIB_ACQCASHREQUISTIONITEM ci"
                strSQL += " where(acqitemid = i.acqitemid)"
                strSQL += "  and i.acqitemid IN"
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM LIB_ACQCASHREQUISTIONITEM ci"
                strSQL += " WHERE(acqitemid = i.acqitemid)"
                strSQL += " AND ci.crtid ='" & key & "')"
            End If

            If type = "vd" Or type = "po" Then
                strSQL += " (SELECT acqitemid"
                strSQL += " FROM lib_acqorderitem oi"
                strSQL += "  WHERE(acqitemid = i.acqitemid)"
                If type = "vd" And key <> "0" Then strSQL += " and i.vdid = (select vdid from lib_acqvendor v where vdid=i.vdid and vdid=" & key & ")"
                If type = "po" And key <> "0" Then strSQL += " and i.acqitemid in (select acqitemid from lib_acqorderitem oi where acqitemid=i.acqitemid and oi.orderid=" & key & ")"
            End If
            strSQL += " )"
            If cmbLocation.SelectedValue <> "9999" Then strSQL += " and i.locationid=" & cmbLocation.SelectedValue.ToString
            strSQL += " group by bib.acqbibid,e.excno,iv.invcode,iv.invdate"
            strSQL += " )b"
            strSQL += " where a.acqbibid = b.acqbibid"
            strSQL += " order by a.title"

            If type = "clear" Or key = 0 Then
                ResourceDT = Nothing

                DgvReceipt.Rows.Clear()
            Else
                ResourceDT = db.GetRows(strSQL)
                If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                    DgvReceipt.Rows.Clear()
                Else
                    DgvReceipt.Rows.Clear()
                    ResourceDT.Columns.Add("complete", GetType(Integer))
                    ResourceDT.Columns.Add("rangeqty", GetType(Integer))
                    With ResourceDT
                        For i As Integer = 0 To ResourceDT.Rows.Count - 1
                            If CDbl(.Rows(i)("reqQty").ToString) > 0 Then
                                .Rows(i)("complete") = CInt(.Rows(i)("reqQty").ToString) - CInt(.Rows(i)("recpQty").ToString)
                            End If
                            .Rows(i)("rangeqty") = CInt(.Rows(i)("reqQty").ToString) - CInt(.Rows(i)("complete").ToString)
                            DgvReceipt.Rows.Add(CStr(False),
                                                (i + 1).ToString,
                                                .Rows(i)("acqbibid").ToString,
                                                .Rows(i)("title").ToString,
                                                .Rows(i)("isbn").ToString,
                                                CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"),
                                                CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"),
                                                CInt(.Rows(i)("reqQty").ToString),
                                                CInt(.Rows(i)("complete").ToString),
                                                CInt(.Rows(i)("rangeqty").ToString),
                                                CInt(.Rows(i)("rangeqty").ToString))
                        Next
                    End With
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Select_ACQBIBIDList()
        List = New System.Collections.ArrayList
        Dim r As DataGridViewRow
        For Each r In DgvReceipt.Rows
            If CBool(r.Cells(0).Value) And r.Cells("Colacqbibid").Value.ToString.Length > 0 Then
                List.Add(r.Cells("Colacqbibid").Value.ToString)
            End If
        Next
    End Sub


End Class
