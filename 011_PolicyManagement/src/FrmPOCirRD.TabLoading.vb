' Loads lookup tables through cirfunc into form fields and builds this form's grids from them,
' once at load and again each time a tab is selected. Each tab's case runs fetch routines that
' replace the fields first, then display routines that read those fields to fill the grids, so a
' fetch must precede its display. FileStatus and DeliveryStatus read a hashtable of flags and gray
' out grid check columns whose flag is "0".
Imports BelsaVik

Partial Public Class FrmPOCirRD
    Inherits BelsaVik._inheritForm

    Private Sub FrmPOCirRD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetDeliveryType()
        DeliveryType()
        ' With tpCollec removed, the tpCollec case in the selection handler runs only if that page
        ' is later put back into tcRD.
        tcRD.TabPages.RemoveByKey("tpCollec")
    End Sub
    Private Sub tcRD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcRD.SelectedIndexChanged
        ' The case is chosen by the page's Name, so a renamed tab page stops matching its case.
        Dim curTabName As String = tcRD.TabPages(tcRD.SelectedIndex).Name
        Select Case curTabName
            Case tpDeType.Name
                GetDeliveryType()
                DeliveryType()
            Case tpLoc.Name
                GetNDDLOCATION()
                GetLOCATION()
                DeliveryStatus()
                LocationPage()
                NlocationPage()
            Case tpReqType.Name
                GetRequestType()
                ReqType()
            Case tpItClass.Name
                ' FileStatus only recolors DgvNIC columns, so it does not depend on the item class
                ' fetches that follow it.
                FileStatus()
                GetITEMCLASS()
                GetNITEMCLASS()
                ItemclassPage()
                NItemclassPage()
            Case tpPatType.Name
                GetPTTYPE()
                GetNDDPATRONTYPE()
                PATRONTYPE()
                NPATRONTYPE()
            Case tpLogCo.Name
                GetLOGISTICCOMP()
                LOGISTICCOMP()
            Case tpPoint.Name
                ' Clearing the search box first means the page starts with an empty search each
                ' time it is opened.
                tbxPsearch.Text = ""
                GetNDDPOINT()
                GetNDDLOCATIONPOINT()
                LocationPoint()
            Case tpLinkpoint.Name
                tbxLPSearch.Text = ""
                GetNDDLOCATIONPOINT()
                LocationPointSet()
            Case tpCollec.Name
                GetCOLLECTION()
                GetNDDCOLLECTION()
                CollectionDisplay()
                setCollectionDisplay()
        End Select
    End Sub
    ''' <summary>
    ''' Each Get routine replaces its field with a fresh result from cirfunc, and nothing is cached,
    ''' so every tab visit fetches again.
    ''' </summary>
    Private Sub GetDeliveryType()
        NDDTYPE = cirfunc.GetNDDType
    End Sub
    Private Sub GetRequestType()
        NDDREQUESTTYPE = cirfunc.GetNDDREQUESTTYPE
    End Sub
    Private Sub GetLOGISTICCOMP()
        NDDLOGISTICCOMP = cirfunc.GetNDDLOGISTICCOMP
    End Sub
    Public Sub GetITEMCLASS()
        ITEMCLASS = cirfunc.GetITEMCLASS
    End Sub
    Private Sub GetNITEMCLASS()
        NDDITEMCLASS = cirfunc.GetNDDITEMCLASS
    End Sub
    Private Sub GetPTTYPE()
        PTTYPE = cirfunc.GetPTTYPE
    End Sub
    Private Sub GetNDDPATRONTYPE()
        NDDPATRONTYPE = cirfunc.GetNDDPATRONTYPE
    End Sub
    Private Sub GetNDDLOCATION()
        NDDLOCATION = cirfunc.GetNDDLOCATION
    End Sub
    Private Sub GetLOCATION()
        _LOCATION = cirfunc.GetLOCATION
    End Sub
    Private Sub GetNDDPOINT()
        _NDDPOINT = cirfunc.GetNDDPOINT
    End Sub
    Private Sub GetNDDLOCATIONPOINT()
        _NDDLOCATIONPOINT = cirfunc.GetNDDLOCATIONPOINT
    End Sub
    Private Sub GetCOLLECTION()
        _COLLECTION = cirfunc.GetCOLLECTION
    End Sub
    Private Sub GetNDDCOLLECTION()
        NDDCOLLECTION = cirfunc.GetNDDCOLLECTION
    End Sub
    Private Sub FileStatus()
        Dim hashTable2 As Hashtable = cirfunc.GetStatusNDDREQUESTTYPE

        ' Key "3" is file, "2" is copy and "1" is real item, unlike DeliveryStatus where "1" is
        ' file. A missing key returns Nothing, and ToString on it throws.
        FileSTATUSID = hashTable2("3").ToString
        CopySTATUSID = hashTable2("2").ToString
        RealItemSTATUSID = hashTable2("1").ToString

        ' A "0" flag grays the column's default back color, and any other value restores the
        ' window color, so a flag switched back on is redrawn on the next visit.
        If FileSTATUSID = "0" Then
            DgvNIC.Columns(ColckNICFILEFLAG.Name).DefaultCellStyle.BackColor = Color.LightGray
        Else
            DgvNIC.Columns(ColckNICFILEFLAG.Name).DefaultCellStyle.BackColor = SystemColors.Window
        End If

        If CopySTATUSID = "0" Then
            DgvNIC.Columns(ColckNICCOPYFLAG.Name).DefaultCellStyle.BackColor = Color.LightGray
        Else
            DgvNIC.Columns(ColckNICCOPYFLAG.Name).DefaultCellStyle.BackColor = SystemColors.Window
        End If

        If RealItemSTATUSID = "0" Then
            DgvNIC.Columns(ColckNICREALITEMFLAG.Name).DefaultCellStyle.BackColor = Color.LightGray
        Else
            DgvNIC.Columns(ColckNICREALITEMFLAG.Name).DefaultCellStyle.BackColor = SystemColors.Window
        End If
    End Sub
    Private Sub DeliveryStatus()
        Dim hashTable2 As Hashtable = cirfunc.GetStatusNDDTYPE

        ' Keys here run "1" file, "2" point and "3" home.
        FileDSTATUSID = hashTable2("1").ToString
        PointDSTATUSID = hashTable2("2").ToString
        HomeDSTATUSID = hashTable2("3").ToString

        If FileDSTATUSID = "0" Then
            DgvNlocation.Columns(ColNLocckFile.Name).DefaultCellStyle.BackColor = Color.LightGray
        Else
            DgvNlocation.Columns(ColNLocckFile.Name).DefaultCellStyle.BackColor = SystemColors.Window
        End If

        If PointDSTATUSID = "0" Then
            DgvNlocation.Columns(ColNLocckPoint.Name).DefaultCellStyle.BackColor = Color.LightGray
        Else
            DgvNlocation.Columns(ColNLocckPoint.Name).DefaultCellStyle.BackColor = SystemColors.Window
        End If

        If HomeDSTATUSID = "0" Then
            DgvNlocation.Columns(ColNLocckHome.Name).DefaultCellStyle.BackColor = Color.LightGray
        Else
            DgvNlocation.Columns(ColNLocckHome.Name).DefaultCellStyle.BackColor = SystemColors.Window
        End If

    End Sub
    Private Sub DeliveryType()
        dgvDeType.Rows.Clear()
        ' The grid is cleared before this check, so a null or empty table leaves an empty grid
        ' instead of old rows.
        If NDDTYPE Is Nothing OrElse NDDTYPE.Rows.Count = 0 Then Exit Sub
        For Each R As DataRow In NDDTYPE.Rows
            ' These fields are overwritten on every row and hold the last row's values after the
            ' loop.
            _DDTYPEID = R.Item("DDTYPEID").ToString
            _DDTYPENAME = R.Item("DDTYPENAME").ToString
            If R.Item("DEFAULTCOST").ToString.Length <> 0 Then
                ' For example, 12500 is shown as "12,500". An empty cost is shown as a blank cell.
                _DEFAULTCOST = Format(R.Item("DEFAULTCOST"), "#,##0")
            Else
                _DEFAULTCOST = ""
            End If

            _STATUSID = R.Item("STATUSID").ToString
            ' Only a status of "1" gets the complete icon, and every other status gets the blocked
            ' icon.
            If _STATUSID = "1" Then
                _STATUSIMG = New System.Drawing.Bitmap(My.Resources.Complete16)
            Else
                _STATUSIMG = New System.Drawing.Bitmap(My.Resources.IsBlock16)
            End If

            ' The argument order must match dgvDeType's column order, with imgEdit in the last
            ' column.
            dgvDeType.Rows.Add(_DDTYPEID, _DDTYPENAME, _STATUSID, _STATUSIMG, _DEFAULTCOST, imgEdit)
            ' This runs once per added row, so a table of N rows calls CountDtType N times.
            Call CountDtType()
        Next
    End Sub
End Class
