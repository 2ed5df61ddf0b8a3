' Declares the designer half of a form that inherits BelsaVik._inheritForm and holds only fields
' and properties. It declares the panel plBackgroundRD, the tab control tcRD, seven TabPage
' fields, and the layout panels, labels, tool strips, grids, columns and buttons that go with
' those pages. Several pages pair two DataGridViews with a panel of four buttons. Six public
' String auto-properties hold status IDs, and private String and Bitmap fields hold per-row or
' per-tab values. The control fields are Friend, so any code in the same assembly can read or
' replace them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class FrmPOCirRD
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These fields are declared WithEvents, so handlers that use a Handles clause attach through
    ''' them. Assigning another control to a field moves those handlers from the old control to the
    ''' new one. Assigning Nothing detaches them. Keep the names as they are, and swap controls only
    ''' through the field.
    ''' </summary>
    Friend WithEvents plBackgroundRD As System.Windows.Forms.Panel
    ''' <summary>
    ''' Declaring a TabPage field does not by itself put that page in tcRD; a page appears as a tab
    ''' only once it is in tcRD's TabPages collection.
    ''' </summary>
    Friend WithEvents tcRD As System.Windows.Forms.TabControl
    Friend WithEvents tpDeType As System.Windows.Forms.TabPage
    Friend WithEvents tpLoc As System.Windows.Forms.TabPage
    Friend WithEvents tpReqType As System.Windows.Forms.TabPage
    Friend WithEvents tpItClass As System.Windows.Forms.TabPage
    Friend WithEvents tpPatType As System.Windows.Forms.TabPage
    Friend WithEvents tpLogCo As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The TableLayoutPanel fields are numbered 1 through 13 and then 17, not named for a tab, so a
    ''' panel's number alone does not say which page it lays out.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvDeType As System.Windows.Forms.DataGridView
    Friend WithEvents lblpttype As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LRequestType As System.Windows.Forms.Label
    Friend WithEvents dgvReqType As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblLoc As System.Windows.Forms.Label
    Friend WithEvents dgvLogCo As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' ToolStripButton derives from ToolStripItem, not Control, so these buttons belong to the
    ''' strip's Items collection rather than to a Controls collection.
    ''' </summary>
    Friend WithEvents TsLogCo As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddLogCo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelLogCo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSymbol_I As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblItemClass As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' DgvNIC and DgvIC are two separate grids with their own rows; a row in one is not in the
    ''' other unless code moves or copies it.
    ''' </summary>
    Friend WithEvents DgvNIC As System.Windows.Forms.DataGridView
    Friend WithEvents DgvIC As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Panel1 goes with four Button fields, two named In and two named Out, each with an All
    ''' variant.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnICOutAll As System.Windows.Forms.Button
    Friend WithEvents btnICOut As System.Windows.Forms.Button
    Friend WithEvents btnICInAll As System.Windows.Forms.Button
    Friend WithEvents btnICIn As System.Windows.Forms.Button
    ''' <summary>
    ''' A DataGridViewTextBoxColumn cell stores its value as an Object, so a value put into ColICID
    ''' or ColICName need not be a String.
    ''' </summary>
    Friend WithEvents ColICID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColICName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Each grid in this pair has its own ID and name column fields. A DataGridViewColumn can sit
    ''' in only one grid's Columns collection at a time, so the two grids cannot share column
    ''' objects.
    ''' </summary>
    Friend WithEvents DgvNPaType As System.Windows.Forms.DataGridView
    Friend WithEvents ColNPatypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNPatypeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DgvPaType As System.Windows.Forms.DataGridView
    Friend WithEvents ColPatypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPatypeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Button1 and Button3 are numbered while their neighbours are named for PaType; Button2 with
    ''' Button5 and Button4 with Button7 follow the same mix beside the location and collection
    ''' button fields.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnPaTypeOut As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnPaTypeIn As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Loclb As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' DgvNlocation and DgvLocation are another separate pair of grids, each with its own rows.
    ''' </summary>
    Friend WithEvents DgvNlocation As System.Windows.Forms.DataGridView
    Friend WithEvents DgvLocation As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnLocOut As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnLocIn As System.Windows.Forms.Button
    Friend WithEvents ColLocID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In this set, ColReqSu and ColReqEdit are image columns whose cells display an Image. The
    ''' other request columns are text columns.
    ''' </summary>
    Friend WithEvents ColReqID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReqType As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' ColReqSuFlag is a text column and ColReqSu is an image column. They are separate cells, so a
    ''' value written to one appears in the other only if code copies it across.
    ''' </summary>
    Friend WithEvents ColReqSuFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReqSu As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' ColCostR and ColMaxTcost are text columns, so any numeric work on their cells needs a
    ''' conversion from the cell value first.
    ''' </summary>
    Friend WithEvents ColCostR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMaxTcost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReqEdit As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' btAddPoint and ToolStripButton1 are ToolStripButtons and tbLPAdd is a ToolStrip; a button
    ''' belongs to a strip only through that strip's Items collection.
    ''' </summary>
    Friend WithEvents btAddPoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbLPAdd As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    ''' <summary>
    ''' tpCollec is the seventh TabPage field, declared apart from the other six beside its own
    ''' layout panel, labels, grid pair and button panel.
    ''' </summary>
    Friend WithEvents tpCollec As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbCollec As System.Windows.Forms.Label
    Friend WithEvents DgvsetCollec As System.Windows.Forms.DataGridView
    Friend WithEvents setCollecID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents setCollecName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DgvCollec As System.Windows.Forms.DataGridView
    Friend WithEvents CollecID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollecName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnCollecOut As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents btnCollecIn As System.Windows.Forms.Button
    ''' <summary>
    ''' These nine column fields are seven text columns followed by two image columns, ColPEdit and
    ''' ColPDel.
    ''' </summary>
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPointID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPMap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColPDel As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' The logistic company columns are four text columns followed by the image columns
    ''' ColLogCoEdit and ColLogCoDelete.
    ''' </summary>
    Friend WithEvents ColLogCoNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLOGISTICCOMPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLOGISTICCOMPNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTRACKINGLINK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLogCoEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColLogCoDelete As System.Windows.Forms.DataGridViewImageColumn

    ''' <summary>
    ''' These status IDs start as Nothing. With the VB = operator on strings, Nothing compares equal
    ''' to "". An unset ID therefore matches an empty cell value instead of failing the comparison.
    ''' </summary>
    Public Property FileDSTATUSID As String
    Public Property PointDSTATUSID As String
    Public Property HomeDSTATUSID As String
    ''' <summary>
    ''' As auto-properties these are Public and settable by any caller without validation, so any
    ''' string, Nothing included, is accepted.
    ''' </summary>
    Public Property FileSTATUSID As String
    Public Property CopySTATUSID As String
    Public Property RealItemSTATUSID As String
    ''' <summary>
    ''' These are instance fields, not locals. A value from an earlier row or another tab stays here
    ''' until it is overwritten, and every String starts as Nothing.
    ''' </summary>
    Private _DDTYPEID As String
    Private _DDTYPENAME As String
    Private _DEFAULTCOST As String
    Private _STATUSID As String
    ''' <summary>
    ''' Assigning to _STATUSIMG only swaps the reference; the earlier Bitmap's unmanaged GDI+
    ''' resources are freed only by Dispose or collection.
    ''' </summary>
    Private _STATUSIMG As Bitmap

    Private _DDREQTYPEID As String
    Private _DDREQTYPE As String
    Private _DDREQTYPEDESC As String
    Private _DDAGREEMENT As String
    Private _DDREQSTATUSID As String
    ''' <summary>
    ''' _COSTRATE and _MAXTOTALCOST are Strings, so &lt; and &gt; compare them as text, where "10"
    ''' sorts before "9"; numeric comparison needs conversion first.
    ''' </summary>
    Private _COSTRATE As String
    Private _MAXTOTALCOST As String
    ''' <summary>
    ''' These fields share names with the ColLOGISTICCOMPID, ColLOGISTICCOMPNAME and ColTRACKINGLINK
    ''' columns but are separate storage; changing a field does not change a cell.
    ''' </summary>
    Private _LOGISTICCOMPID As String
    Private _LOGISTICCOMPNAME As String
    Private _TRACKINGLINK As String

    Private _ITEMCLASSID As String
    Private _ITEMCLASSNAME As String
    Private _REALITEMFLAG As String
    ''' <summary>
    ''' _REALITEMFLAG, _COPYFLAG and _FILEFLAG each have a matching _ck field, and each pair is
    ''' independent, so setting one leaves the other unchanged.
    ''' </summary>
    Private _COPYFLAG As String
    Private _FILEFLAG As String
    Private _ckREALITEMFLAG As String
    Private _ckCOPYFLAG As String
    Private _ckFILEFLAG As String

    Private _PATRONTYPEID As String
    Private _PTTYPENAMETHAI As String
    ''' <summary>
    ''' _PATRONTYPEID and _PTTYPEID are two separate fields; a value set in one is not seen through
    ''' the other.
    ''' </summary>
    Private _PTTYPEID As String
    ''' <summary>
    ''' _LOCATIONID and P_LOCATIONID further down are distinct fields, as are _LOCATIONNAMETHAI and
    ''' P_LOCATIONNAMETHAI.
    ''' </summary>
    Private _LOCATIONID As String
    Private _LOCATIONNAMETHAI As String
    ''' <summary>
    ''' _SHIPPINGCOST is a String like the other cost fields, so arithmetic on it needs a
    ''' conversion.
    ''' </summary>
    Private _SHIPPINGCOST As String
    ''' <summary>
    ''' Each flag from _MAINLIBFLAG to _DuedateFLAG has a _CK counterpart below with the same
    ''' suffix; each pair is two independent fields.
    ''' </summary>
    Private _MAINLIBFLAG As String
    Private _HOMEDELFLAG As String
    Private _POINTDELFLAG As String
    Private _FILEDELFLAG As String
    Private _DuedateFLAG As String

    ''' <summary>
    ''' This field is a Bitmap, while the other _CK fields are Strings. It takes an image, not flag
    ''' text.
    ''' </summary>
    Private _CKMAINLIBFLAG As Bitmap
    Private _CKHOMEDELFLAG As String
    Private _CKPOINTDELFLAG As String
    Private _CKFILEDELFLAG As String
    Private _CKDuedateFLAG As String


    Private _POINTID As String
    Private _POINTNAME As String
    Private _MAPPATH As String
    ''' <summary>
    ''' _POINTTYPE and _TYPENAME are separate fields, so an ID and its name stay matched only as
    ''' long as both are assigned together.
    ''' </summary>
    Private _POINTTYPE As String
    Private _TYPENAME As String
    Private _STATUS As String

    Private P_LOCATIONID As String
    Private P_LOCATIONNAMETHAI As String
    Private PL_POINTLINKID As String
    ''' <summary>
    ''' PL_DAYOFWEEK and PL_DAY, like PL_POINTTIME and PL_TIME, are separate String fields, and each
    ''' holds only what was last assigned to it.
    ''' </summary>
    Private PL_DAYOFWEEK As String
    Private PL_DAY As String
    Private PL_POINTTIME As String
    Private PL_TIME As String


End Class
