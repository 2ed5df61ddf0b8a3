' Edits a call-number label layout: paper size, label grid, margins, label size, padding,
' orientation, border and an optional call-number length limit. The constructor loads every paper
' preset from lbl\Setting.xml into a DataSet, lists their names in the paper-type combo and copies
' the passed config into the controls. Only after that does it attach the combo's change handler,
' so the initial selection does not overwrite the passed values with a preset. Apply copies the
' controls into the config that getConfig returns. Save and Default do the same, then also write
' the controls into the matching preset and rewrite the XML file.
Imports BelsaVik
Imports System.Xml

Public NotInheritable Class FrmPrintCallnoConfig
    Inherits _inheritForm
    Const formID As Integer = 39
    ''' <summary>
    ''' The config passed to New is never stored here; this object only gets the dialog's values
    ''' when applyConfig runs.
    ''' </summary>
    Private _config As New FrmPrintCallno.CallnoLabelConfig
    ''' <summary>
    ''' Holds the Setting table that the combo handler reads and saveConfig edits and writes back
    ''' whole.
    ''' </summary>
    Private ds As New DataSet

    Public Sub New(config As FrmPrintCallno.CallnoLabelConfig)
        InitializeComponent()
        loadAllConfigFile()
        loadCurrentConfig(config)
        AddHandler cmbDocType.SelectedIndexChanged, AddressOf cmbDocType_SelectedIndexChanged
    End Sub

    ReadOnly Property getConfig As FrmPrintCallno.CallnoLabelConfig
        Get
            Return _config
        End Get
    End Property

    Private Sub loadAllConfigFile()
        ds = New DataSet
        ds.ReadXml(My.Application.Info.DirectoryPath & "\lbl\Setting.xml")
        ' Adds one combo item per Setting row, in file order; a name that appears twice is listed
        ' twice and only its first row is ever matched.
        Dim docTypeList = From row As DataRow In ds.Tables("Setting") Select docType = row("docType").ToString
        cmbDocType.Items.AddRange(docTypeList.ToArray)
    End Sub


    Private Sub loadCurrentConfig(config As FrmPrintCallno.CallnoLabelConfig)
        ' FindStringExact matches the first item equal to the text; -1 when none matches leaves
        ' no paper type selected.
        cmbDocType.SelectedIndex = cmbDocType.FindStringExact(config.docType)
        ' NumericUpDown.Value throws if a stored value lies outside the control's Minimum to
        ' Maximum range.
        nudWidth.Value = config.docWidth
        nudHeight.Value = config.docHeight
        nudRow.Value = config.nRow
        nudColumn.Value = config.nColumn

        nudTopMargin.Value = config.topMargin
        nudLeftMargin.Value = config.leftMargin
        nudLabelW.Value = config.labelW
        nudLabelH.Value = config.labelH
        nudHorPad.Value = config.hPadding
        nudVerPad.Value = config.vPadding
        nudInTop.Value = config.lblTopMargin
        nudInLeft.Value = config.lblLeftMargin

        rdbLandscape.Checked = config.docOrientation = "landscape"
        chkBorder.Checked = config.labelBorder

        ' A callnoLength of 0 means no limit; nudLimit then keeps the value it already had.
        If config.callnoLength = 0 Then
            chkLimit.Checked = False
        Else
            chkLimit.Checked = True
            nudLimit.Value = config.callnoLength
        End If
    End Sub

   
    ''' <summary>
    ''' Matches the preset by the combo text, so an existing name is overwritten and a typed new
    ''' name, e.g. "Custom1", becomes a new appended row. applyConfig runs first, so a save also
    ''' updates getConfig.
    ''' </summary>
    Private Function saveConfig(setDefault As Boolean) As Boolean
        If applyConfig() = False Then Return False
        Try
            Dim tmp = (From row As DataRow In ds.Tables("Setting") Where row("docType").ToString = cmbDocType.Text).FirstOrDefault
            If tmp Is Nothing Then
                tmp = ds.Tables("Setting").NewRow
                ds.Tables("Setting").Rows.Add(tmp)
            End If

            tmp("docType") = cmbDocType.Text
            tmp("docWidth") = nudWidth.Value
            tmp("docHeight") = nudHeight.Value
            tmp("nRow") = nudRow.Value
            tmp("nColumn") = nudColumn.Value

            tmp("topMargin") = nudTopMargin.Value
            tmp("leftMargin") = nudLeftMargin.Value
            tmp("labelW") = nudLabelW.Value
            tmp("labelH") = nudLabelH.Value
            ' labelR has no control and is always written as 8, as in applyConfig.
            tmp("labelR") = 8
            tmp("hPadding") = nudHorPad.Value
            tmp("vPadding") = nudVerPad.Value
            tmp("lblTopMargin") = nudInTop.Value
            tmp("lblLeftMargin") = nudInLeft.Value

            tmp("docOrientation") = If(rdbLandscape.Checked, "landscape", "portrait")
            tmp("labelBorder") = chkBorder.Checked
            ' An unchecked limit is stored as 0, the value the load paths read back as no limit.
            tmp("callnoLength") = If(chkLimit.Checked, CInt(nudLimit.Value), 0)

            ' Clearing every row before flagging this one leaves exactly one row with docDefault
            ' True.
            If setDefault Then
                For Each row As DataRow In ds.Tables("Setting").Rows
                    row("docDefault") = False
                Next
                tmp("docDefault") = True
            End If

            ds.WriteXml(My.Application.Info.DirectoryPath & "\lbl\Setting.xml")
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function


    Private Function applyConfig() As Boolean
        Try
            _config.docType = cmbDocType.Text
            _config.docWidth = nudWidth.Value
            _config.docHeight = nudHeight.Value
            _config.nRow = nudRow.Value
            _config.nColumn = nudColumn.Value

            _config.topMargin = nudTopMargin.Value
            _config.leftMargin = nudLeftMargin.Value
            _config.labelW = nudLabelW.Value
            _config.labelH = nudLabelH.Value
            _config.labelR = 8
            _config.hPadding = nudHorPad.Value
            _config.vPadding = nudVerPad.Value
            _config.lblTopMargin = nudInTop.Value
            _config.lblLeftMargin = nudInLeft.Value

            _config.docOrientation = If(rdbLandscape.Checked, "landscape", "portrait")
            _config.labelBorder = chkBorder.Checked
            _config.callnoLength = If(chkLimit.Checked, CInt(nudLimit.Value), 0)
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 4, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    Private Sub chkLimit_CheckedChanged(sender As Object, e As EventArgs) Handles chkLimit.CheckedChanged
        nudLimit.Enabled = chkLimit.Checked
    End Sub

    ''' <summary>
    ''' Copies the first preset whose docType equals the combo text; text with no matching row
    ''' leaves the controls as they are.
    ''' </summary>
    Private Sub cmbDocType_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim row = (From r As DataRow In ds.Tables("Setting") Where r("docType").ToString = cmbDocType.Text).FirstOrDefault
        If row Is Nothing Then Exit Sub
        nudWidth.Value = row("docWidth")
        nudHeight.Value = row("docHeight")
        nudRow.Value = CInt(row("nRow"))
        nudColumn.Value = CInt(row("nColumn"))
        nudTopMargin.Value = row("topMargin")
        nudLeftMargin.Value = row("leftMargin")
        nudLabelW.Value = row("labelW")
        nudLabelH.Value = row("labelH")
        nudHorPad.Value = row("hPadding")
        nudVerPad.Value = row("vPadding")
        nudInTop.Value = row("lblTopMargin")
        nudInLeft.Value = row("lblLeftMargin")
        rdbLandscape.Checked = row("docOrientation").ToString = "landscape"

        ' An empty labelBorder, such as a row saved without that element, falls back to the
        ' LabelBorder application parameter.
        If row("labelBorder").ToString = "" Then
            chkBorder.Checked = Parameters.getParamBool("LabelBorder")
        Else
            chkBorder.Checked = row("labelBorder")
        End If
        ' Both empty and "0" mean no limit, so older rows without callnoLength load unlimited.
        If row("callnoLength").ToString = "" OrElse row("callnoLength").ToString = "0" Then
            chkLimit.Checked = False
        Else
            chkLimit.Checked = True
            nudLimit.Value = row("callnoLength")
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The dialog closes with OK only when both applyConfig and the file write succeed.
        If saveConfig(False) Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ' Apply changes only the in-memory config and does not touch Setting.xml.
        If applyConfig() Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnDefault_Click(sender As Object, e As EventArgs) Handles btnDefault.Click
        ' Sets no DialogResult, so the dialog stays open after the default is saved.
        saveConfig(True)
    End Sub
End Class
