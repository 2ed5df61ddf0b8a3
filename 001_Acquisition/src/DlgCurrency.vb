' Converts an amount typed in a chosen currency into a total, using a rate and a per-unit divisor
' looked up by currency code. The constructor loads the currency codes, selects USD and caches its
' rate and divisor in fields. The combo box handlers replace those cached values when the
' selection is committed, confirmed with Enter or left. Pressing Enter in, or leaving, the amount
' box recomputes the total into TextBox3, which the caller reads through _Currency after the
' dialog returns OK.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Utilities
Imports BelsaVik.Dates

Public Class DlgCurrency
    Inherits BelsaVik._inheritForm

    Private formID As Integer = GlobalVar._DlgCurrency
    Private strSQL As String = ""
    Dim objClass As New AcqClass
    Dim objPolicy As New Policy
    ''' <summary>
    ''' Kept as the text read from the rate row and parsed with CDbl at each computation.
    ''' </summary>
    Dim rate As String = ""
    ''' <summary>
    ''' Starts at 1 so the divisor is non-zero until a rate row has been read.
    ''' </summary>
    Dim perunit As Integer = 1
    Dim currency As Double = 0
    Public Property _Currency As Double
        Get
            ' Parses TextBox3, so the value is the last computed total rounded to two decimals, or
            ' 0 if nothing has been computed yet.
            Return CDbl(TextBox3.Text)
        End Get
        Set(value As Double)
            currency = value
        End Set
    End Property
    Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        TextBox3.Text = "0.00"
        Load_Currency()
    End Sub
    Private Sub Load_Currency()
        Try
            Dim currentdate = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)   ' Get ServerDateTime By BelsaVik
            With GroupBox2
                ' Appends the server date, not the local clock, to the group box caption.
                .Text = .Text & " " & objClass.ConvertLongDate(currentdate)
            End With

            Dim curr As New DataTable
            Dim dbExcute As New BelsaVik.Database.DbExecute
            strSQL = "select CODE from lib_acqcurrency"
            curr = dbExcute.GetRows(strSQL)
            With cmbCurrency
                .DataSource = curr
                .DisplayMember = "CODE"
                .ValueMember = "CODE"
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.ListItems
                ' USD is preselected so the rate lookup below matches the shown code.
                .SelectedValue = "USD"
            End With

            Dim currate As New DataTable
            currate = objPolicy.GetExchangeRate("USD")
            rate = currate.Rows(0)("rate").ToString
            perunit = CInt(currate.Rows(0)("perunit").ToString)
            lblRate.Text = rate
            lbl.Text = cmbCurrency.SelectedValue.ToString

        Catch ex As Exception
            ' The message starts with a code such as "06.<formID>.1.1", followed by the exception
            ' text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub TextBox2_Leave(sender As System.Object, e As System.EventArgs) Handles TextBox2.Leave
        Try
            ' Computes rate × amount / perunit. For example, rate 56.5, perunit 1 and amount 100
            ' give 5,650.00. With rate 5650, perunit 100 and amount 100, the result is also
            ' 5,650.00. Non-numeric input throws, the exception is swallowed and the old total
            ' stays.
            TextBox3.Text = (CDbl(rate) * CDbl(TextBox2.Text) / perunit).ToString("#,##0.00")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbCurrency_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmbCurrency.SelectionChangeCommitted
        Dim currate As New DataTable
        currate = objPolicy.GetExchangeRate(cmbCurrency.SelectedValue.ToString)
        ' Without this check, the Rows(0) reads below would throw when no rate exists for the
        ' code.
        If currate Is Nothing OrElse currate.Rows.Count = 0 Then
            MessageBox.Show("No exchange rate found for " & cmbCurrency.SelectedValue.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        rate = currate.Rows(0)("rate").ToString
        perunit = CInt(currate.Rows(0)("perunit").ToString)
        ' The total is not recomputed here, so TextBox3 keeps the previous currency's result until
        ' the amount is confirmed again.
        lblRate.Text = rate
        lbl.Text = cmbCurrency.SelectedValue.ToString
    End Sub
    Private Sub cmbCurrency_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbCurrency.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' SelectedValue is Nothing when the typed text matches no list item.
                If cmbCurrency.SelectedValue Is Nothing Then Exit Sub
                Dim currate As New DataTable
                currate = objPolicy.GetExchangeRate(cmbCurrency.SelectedValue.ToString)
                If currate Is Nothing OrElse currate.Rows.Count = 0 Then
                    MessageBox.Show("No exchange rate found for " & cmbCurrency.SelectedValue.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                rate = currate.Rows(0)("rate").ToString
                perunit = CInt(currate.Rows(0)("perunit").ToString)
                lblRate.Text = rate
                lbl.Text = cmbCurrency.SelectedValue.ToString
        End Select
    End Sub
    Private Sub cmbCurrency_Leave(sender As System.Object, e As System.EventArgs) Handles cmbCurrency.Leave
        If cmbCurrency.SelectedValue Is Nothing Then Exit Sub
        Dim currate As New DataTable
        currate = objPolicy.GetExchangeRate(cmbCurrency.SelectedValue.ToString)
        ' Unlike the other handlers, a missing rate is ignored silently and the previous rate
        ' stays in use.
        If currate Is Nothing OrElse currate.Rows.Count = 0 Then Exit Sub
        rate = currate.Rows(0)("rate").ToString
        perunit = CInt(currate.Rows(0)("perunit").ToString)
        lblRate.Text = rate
        lbl.Text = cmbCurrency.SelectedValue.ToString
    End Sub
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub TextBox2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    TextBox3.Text = (CDbl(rate) * CDbl(TextBox2.Text) / perunit).ToString("#,##0.00")
            End Select
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry rather than Cancel, so callers must check specifically for OK.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

End Class
