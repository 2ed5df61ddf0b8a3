' Prepares this search form for callers that use ItfJindxSearch. getForm loads the filters, the
' first index page, locations and languages, then sets up the key types and returns the form
' itself. Afterwards the caller reads the chosen record through getJmarcid and getBibID, which
' return the selectedJmarcid and selectedBibID fields. loadLocation fills the location combo from
' lib_location, using names in the language of the system culture.
Imports BelsaVik.Database
Imports BelsaVik

Partial Public NotInheritable Class FrmMainJindxSearch
    Inherits BelsaVik._inheritForm
    Implements ItfJindxSearch

    Public Function getForm(ByVal searchType As SearchFrom, ByVal searchKey As String, ByVal selectMode As SelectMode) As Form Implements ItfJindxSearch.getForm
        loadLocationfilter()
        loadMainIndex(pageNo1)
        tscPage1.SelectedIndex = 1
        loadLocation()
        loadLanguage()

        Me.selectMode = selectMode
        setKeyType()
        setKeyTypeAdv()
        tscPage.SelectedIndex = 1

        SplitContainer1.Panel1Collapsed = True

        ' The tab and button handlers are called directly with a Nothing sender, so their setup
        ' runs here as if the user had triggered them.
        TabControl1_SelectedIndexChanged(Nothing, New EventArgs)
        ptbIns_Click(Nothing, New EventArgs)

        ' searchKey only decides whether cmbType is preset to searchType; a blank or whitespace
        ' key leaves the type as set above.
        If searchKey.Trim <> "" Then
            cmbType.SelectedValue = searchType
        End If
        Return Me
    End Function

    Public ReadOnly Property getJmarcid As String Implements ItfJindxSearch.getJmarcid
        Get
            Return selectedJmarcid
        End Get
    End Property
    Public ReadOnly Property getBibID As String Implements ItfJindxSearch.getBibID
        Get
            Return selectedBibID
        End Get
    End Property

    Private Sub loadLocation()
        ' A new list is built on every call, so earlier entries never pile up.
        listLocation = New List(Of Locations)
        Dim db As New DbExecute
        Dim tblcol As DataTable
        Dim strError As String

        ' ToLower makes the match case-insensitive, and any culture other than "en" gets the Thai
        ' names, just as "th-th" does.
        Select Case LocalSettings.Default.SysCulture.ToLower
            Case "th-th"
                strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname "
                ' Only rows with status '1' are kept and ID '99' is left out; the list is sorted
                ' case-insensitively by the same label it displays.
                strSQL &= "from lib_location where locationstatus='1' and locationid <> '99' order by lower(locationinitial||' - '||locationnamethai) "
            Case "en"
                strSQL = "select locationid, locationinitial||' - '||locationnameeng locationname "
                strSQL &= "from lib_location where locationstatus='1' and locationid <> '99' order by lower(locationinitial||' - '||locationnameeng) "
            Case Else
                strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname "
                strSQL &= "from lib_location where locationstatus='1' and locationid <> '99' order by lower(locationinitial||' - '||locationnamethai) "
        End Select


        tblcol = db.GetRows(strSQL)
        If tblcol Is Nothing Then
            strError = db.GetError
            ' With an error text, the message shows the code formNoSearch.formID.1.1 and leaves
            ' the combo unbound.
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", formNoSearch, formID, 1, 1) & BR & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' The ID "0" entry always comes first, so two active locations give three combo items.
        listLocation.Add(New Locations With {.LocationID = "0", .LocationName = getMessage("ทั้งหมด")})
        listLocation.AddRange((From r As DataRow In tblcol Select New Locations With {.LocationID = r("locationid").ToString, _
                                                                                  .LocationName = r("locationname").ToString}))
        cmbLocation.DataSource = listLocation
        cmbLocation.DisplayMember = "LocationName"
        cmbLocation.ValueMember = "LocationID"
    End Sub

End Class
