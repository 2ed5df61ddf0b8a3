''' <summary>
''' Dialog for adding or editing a row in LIB_ACQCURRENCY, with FormFlag choosing the mode: 0
''' inserts a new currency, and 1 loads and updates the row whose id is CurrencyID. The caller must
''' set FormFlag and CurrencyID before the form loads, because the Load handler reads them to fill
''' the boxes. The rate button asks CellServiceAPI for the previous day's rate of the typed code and
''' fills the exchange, country and per-unit boxes. The save button then validates those boxes and
''' writes them, closing the dialog with OK on success.
''' </summary>
Public Class DlgAddCurrency
    Inherits BelsaVik._inheritForm
    Private formId As Integer = 180
    Private db As New BelsaVik.Database.DbExecute
    Public Property FormFlag As Integer
    Public Property CurrencyID As Integer

    Private Sub tbxExchange_Leave(sender As Object, e As EventArgs) Handles tbxExchange.Leave
        Dim rate As Decimal
        ' Reformats a parsable rate with thousands separators and two decimals, so 1234.5 becomes
        ' 1,234.50. Text that does not parse is left as typed.
        If tbxExchange.TextLength <> 0 AndAlso Decimal.TryParse(tbxExchange.Text, rate) Then
            tbxExchange.Text = Format(rate, "#,##0.00")
        End If
    End Sub
    ''' <summary>
    ''' Shared by both numeric boxes: any key other than a control key, a digit or '.' is swallowed.
    ''' </summary>
    Private Sub tbxPerunit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxPerunit.KeyPress, tbxExchange.KeyPress
        If Char.IsControl(e.KeyChar) = False AndAlso Char.IsDigit(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sql As String = ""
        Dim id As Integer
        ' The server date in yyyyMMdd form, written as lastupdate on both insert and update.
        Dim produceCode As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim Table As System.Data.DataTable
        Dim dr As DataRow
        Dim per As DataView
        Dim currencyCodes As Hashtable

        ' Each required box is checked in order, and the first empty one gets a warning and focus
        ' without anything being saved.
        If tbxCounrty.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุ") & " Counrty", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbxCounrty.Focus()
            Exit Sub
        End If

        If tbxCurrency.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุ") & " Currency", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbxCurrency.Focus()
            Exit Sub
        End If

        If tbxExchange.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุ") & " Exchange", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbxExchange.Focus()
            Exit Sub
        End If

        If tbxPerunit.TextLength = 0 Then
            MessageBox.Show(getMessage("โปรดระบุ") & " Perunit", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbxPerunit.Focus()
            Exit Sub
        End If

        Select Case FormFlag
            Case 0
                currencyCodes = New Hashtable

                Try
                    sql = "select ID,CODE from LIB_ACQCURRENCY order by ID asc"
                    Table = db.GetRows(sql)
                    If Table.Rows.Count > 0 Then
                        ' The new id is the current maximum ID plus one, so IDs 1, 2 and 7 give 8.
                        ' With an empty table, id stays 0.
                        per = New DataView(Table, "ID=Max(ID)", "", DataViewRowState.CurrentRows)
                        id = CInt(per(0)("ID").ToString) + 1
                    End If
                    ' Codes are loaded into a Hashtable keyed by ID so the typed code can be
                    ' matched by value. The match uses string equality and is case-sensitive, so
                    ' "usd" does not match "USD".
                    For Each dr In Table.Rows
                        currencyCodes.Add(dr("ID").ToString, dr("CODE").ToString)
                    Next

                    If currencyCodes.ContainsValue(tbxCurrency.Text) = True Then
                        MessageBox.Show(getMessage("สกุลเงิน") & " " & tbxCurrency.Text & " " & getMessage("ซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End Try

                Try
                    ' Single quotes are doubled in every typed value so they stay inside the SQL
                    ' literals. Every value, id included, is sent as a quoted string.
                    sql = String.Format("INSERT INTO LIB_ACQCURRENCY (
                            id,
                            code,
                            country,
                            rate,
                            lastupdate,
                            perunit
                        ) VALUES (
                            '{0}',
                            '{1}',
                            '{2}',
                            '{3}',
                            '{4}',
                            '{5}'
                        )", id, tbxCurrency.Text.Replace("'", "''"), tbxCounrty.Text.Replace("'", "''"), tbxExchange.Text.Replace("'", "''"), produceCode, tbxPerunit.Text.Replace("'", "''"))
                    db.Execute(sql)
                    ' Setting DialogResult closes the modal dialog and reports success to the
                    ' caller. If the insert fails, the dialog stays open.
                    DialogResult = Windows.Forms.DialogResult.OK
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            Case 1
                Try
                    ' Edit mode skips the duplicate-code check and overwrites the row matched by
                    ' CurrencyID.
                    sql = String.Format("UPDATE LIB_ACQCURRENCY
                                SET
                                    code = '{0}',
                                    country = '{1}',
                                    rate = '{2}',
                                    lastupdate = '{3}',
                                    perunit = '{4}'
                                WHERE
                                    id = '{5}'", tbxCurrency.Text.Replace("'", "''"), tbxCounrty.Text.Replace("'", "''"), tbxExchange.Text.Replace("'", "''"), produceCode, tbxPerunit.Text.Replace("'", "''"), CurrencyID)

                    db.Execute(sql)
                    DialogResult = Windows.Forms.DialogResult.OK
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

        End Select

    End Sub

    Private Sub DlgAddCurrency_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim sql As String = ""
        Dim Table As System.Data.DataTable

        If FormFlag = 1 Then
            Try
                sql = ""
                ' If no row matches CurrencyID, Rows(0) throws and the error is shown while the
                ' boxes stay empty.
                sql = String.Format("select * from LIB_ACQCURRENCY Where id = {0}", CurrencyID)

                Table = db.GetRows(sql)
                Dim r As DataRow = Table.Rows(0)

                tbxCounrty.Text = r("COUNTRY").ToString
                tbxCurrency.Text = r("CODE").ToString
                tbxExchange.Text = r("RATE").ToString
                tbxPerunit.Text = r("PERUNIT").ToString
                r = Nothing
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 4, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        End If
    End Sub

    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        Dim [cDate] As String
        Dim service As CellServiceAPI
        Dim cdateStr As String()
        Dim cDateStrS As String

        ' The first part of this server date string is treated as a year and shifted by 543 below.
        [cDate] = BelsaVik.Dates.DateTime.GetServerDateTime("yyyy-MM-dd", True)
        If tbxCurrency.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุ") & " Currency", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbxCurrency.Focus()
            Exit Sub
        End If

        service = New CellServiceAPI

        cdateStr = [cDate].Split("-"c)

        ' Subtracts 543 from the year and steps back one day, so a server date of 2567-03-01
        ' becomes 2024-02-29 in invariant format. The rate requested is therefore the previous
        ' day's.
        cDateStrS = New Date(CInt(cdateStr(0)) - 543, CInt(cdateStr(1)), CInt(cdateStr(2))).AddDays(-1).ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)

        service.Date_Per = cDateStrS
        service.Currency = tbxCurrency.Text

        Try

            ' When the service returns an empty rate, CDec throws before the exchange box is set.
            ' The empty catch then leaves all three boxes as they were, and the service has
            ' already shown its own message.
            tbxExchange.Text = Format(CDec(service.GetRatePrice()), "#,##0.00")
            tbxCounrty.Text = service.NameCurrency
            tbxPerunit.Text = Format(service.Perunit, "#,##0")
        Catch ex As Exception

        End Try
    End Sub
End Class
