''' <summary>
''' Holds the data behind library label printing and role checks. LabelElement carries the text
''' fields of one item. LabelSetting holds the layout defaults for a label template, seeding its
''' sample text from SampleTest. CallNoFormat pairs a format string with three colours. In the
''' Member namespace, UserPrivilege loads the role initials granted to an officer group into a
''' shared table, and Permission searches that table, so LoadPrivilege must run first. Users keeps
''' one user's profile in shared fields.
''' </summary>
Public Class LabelElement
    Public Barcode As String = ""
    Public CallNo As String = ""
    Public Volume As String = ""
    Public Copy As String = ""
    Public Title As String = ""
    Public AccessNo As String = ""
    Public CallnoFont As String = ""
End Class

Public Class LabelSetting
    'Library
    Public templateName As String = ""
    ''' <summary>
    ''' These defaults copy the shared SampleTest values when an instance is constructed, so later
    ''' reassignment of SampleTest fields does not change existing instances.
    ''' </summary>
    Public gBarcode As String = SampleTest.barcode
    Public gCallNo As String = SampleTest.callno
    Public gTitle As String = SampleTest.title
    Public gAccessNo As String = SampleTest.accessno
    Public gLibName As String = "NORVILOR AutoLib"
    Public gRelation As Relations = Relations.Unknown
    ''' <summary>
    ''' The logo is stored as a string produced by SpineLabel.getStringFromImage, and this
    ''' conversion runs for every new instance.
    ''' </summary>
    Public gLibLogo As String = SpineLabel.getStringFromImage(My.Resources.Label_1_64x64)
    Public gShowFooter As Boolean = True
    Public gHorSpace As Double = 0.2
    Public gVerSpace As Double = 0.2

    'Barcode
    Public bDisplay As Boolean = True
    Public bHeight As Double = 1.296458333237911
    Public bWidth As Double = 5.000624999631942
    Public bShowNumber As Boolean = True
    Public bShowLogo As Boolean = True
    Public bShowName As Boolean = True
    Public bLogoWidth As Double = 1.0054166665926656
    Public bLogoHeight As Double = 1.0054166665926656
    Public bRotateFlip As RotateFlipType = RotateFlipType.RotateNoneFlipNone
    ''' <summary>
    ''' Barcodes default to Code 128 subset B encoding.
    ''' </summary>
    Public bEncodedType As BarcodeGenerator.EncodeType = BarcodeGenerator.EncodeType.Code_128_B
    ''' <summary>
    ''' Font settings are held as opaque strings. The barcode, title, call-number and bottom
    ''' sections all start with the same default value.
    ''' </summary>
    Public bLabelFont As String = "AAEAAAD/////AQAAAAAAAAAMAgAAAFFTeXN0ZW0uRHJhd2luZywgVmVyc2lvbj00LjAuMC4wLCBDdWx0dXJlPW5ldXRyYWwsIFB1YmxpY0tleVRva2VuPWIwM2Y1ZjdmMTFkNTBhM2EFAQAAABNTeXN0ZW0uRHJhd2luZy5Gb250BAAAAAROYW1lBFNpemUFU3R5bGUEVW5pdAEABAQLGFN5c3RlbS5EcmF3aW5nLkZvbnRTdHlsZQIAAAAbU3lzdGVtLkRyYXdpbmcuR3JhcGhpY3NVbml0AgAAAAIAAAAGAwAAAAZUYWhvbWEAABxBBfz///8YU3lzdGVtLkRyYXdpbmcuRm9udFN0eWxlAQAAAAd2YWx1ZV9fAAgCAAAAAAAAAAX7////G1N5c3RlbS5EcmF3aW5nLkdyYXBoaWNzVW5pdAEAAAAHdmFsdWVfXwAIAgAAAAMAAAAL"

    'Top
    Public bShowTitle As Boolean = False
    Public bShowAccNo As Boolean = False
    Public bTitleFont As String = "AAEAAAD/////AQAAAAAAAAAMAgAAAFFTeXN0ZW0uRHJhd2luZywgVmVyc2lvbj00LjAuMC4wLCBDdWx0dXJlPW5ldXRyYWwsIFB1YmxpY0tleVRva2VuPWIwM2Y1ZjdmMTFkNTBhM2EFAQAAABNTeXN0ZW0uRHJhd2luZy5Gb250BAAAAAROYW1lBFNpemUFU3R5bGUEVW5pdAEABAQLGFN5c3RlbS5EcmF3aW5nLkZvbnRTdHlsZQIAAAAbU3lzdGVtLkRyYXdpbmcuR3JhcGhpY3NVbml0AgAAAAIAAAAGAwAAAAZUYWhvbWEAABxBBfz///8YU3lzdGVtLkRyYXdpbmcuRm9udFN0eWxlAQAAAAd2YWx1ZV9fAAgCAAAAAAAAAAX7////G1N5c3RlbS5EcmF3aW5nLkdyYXBoaWNzVW5pdAEAAAAHdmFsdWVfXwAIAgAAAAMAAAAL"

    'Call NO.
    Public cDisplay As Boolean = True
    Public cBarCount As Integer = 3
    Public cBarHeight As Double = 0.39687499997078907
    Public cHeight As Double = 2.989791666446611
    Public cWidth As Double = 3.4924999997429436
    Public cPadding As Double = 0.1
    Public cTextAlign As HorizontalAlignment = HorizontalAlignment.Center
    Public cLabelFont As String = "AAEAAAD/////AQAAAAAAAAAMAgAAAFFTeXN0ZW0uRHJhd2luZywgVmVyc2lvbj00LjAuMC4wLCBDdWx0dXJlPW5ldXRyYWwsIFB1YmxpY0tleVRva2VuPWIwM2Y1ZjdmMTFkNTBhM2EFAQAAABNTeXN0ZW0uRHJhd2luZy5Gb250BAAAAAROYW1lBFNpemUFU3R5bGUEVW5pdAEABAQLGFN5c3RlbS5EcmF3aW5nLkZvbnRTdHlsZQIAAAAbU3lzdGVtLkRyYXdpbmcuR3JhcGhpY3NVbml0AgAAAAIAAAAGAwAAAAZUYWhvbWEAABxBBfz///8YU3lzdGVtLkRyYXdpbmcuRm9udFN0eWxlAQAAAAd2YWx1ZV9fAAgCAAAAAAAAAAX7////G1N5c3RlbS5EcmF3aW5nLkdyYXBoaWNzVW5pdAEAAAAHdmFsdWVfXwAIAgAAAAMAAAAL"

    'Bottom
    Public nDisplay As Boolean = True
    Public nWidth As Double = 1.5081249998889985
    Public nShowName As Boolean = True
    Public nShowLogo As Boolean = True
    Public nLogoWidth As Double = 1.0054166665926656
    Public nLogoHeight As Double = 1.0054166665926656
    Public nLabelFont As String = "AAEAAAD/////AQAAAAAAAAAMAgAAAFFTeXN0ZW0uRHJhd2luZywgVmVyc2lvbj00LjAuMC4wLCBDdWx0dXJlPW5ldXRyYWwsIFB1YmxpY0tleVRva2VuPWIwM2Y1ZjdmMTFkNTBhM2EFAQAAABNTeXN0ZW0uRHJhd2luZy5Gb250BAAAAAROYW1lBFNpemUFU3R5bGUEVW5pdAEABAQLGFN5c3RlbS5EcmF3aW5nLkZvbnRTdHlsZQIAAAAbU3lzdGVtLkRyYXdpbmcuR3JhcGhpY3NVbml0AgAAAAIAAAAGAwAAAAZUYWhvbWEAABxBBfz///8YU3lzdGVtLkRyYXdpbmcuRm9udFN0eWxlAQAAAAd2YWx1ZV9fAAgCAAAAAAAAAAX7////G1N5c3RlbS5EcmF3aW5nLkdyYXBoaWNzVW5pdAEAAAAHdmFsdWVfXwAIAgAAAAMAAAAL"
End Class

''' <summary>
''' These shared sample values seed the barcode, call number, title and access number defaults of
''' LabelSetting.
''' </summary>
Public Class SampleTest
    Public Shared callno As String = "ZA696^ศ6ก^2532"
    Public Shared volume As String = "ล.1"
    Public Shared copy As String = "ฉ.2"
    Public Shared barcode As String = "10108820561234"
    Public Shared title As String = "Title......................."
    Public Shared accessno As String = "AccessNo......."
End Class

Public Class CallNoFormat
    Public cnFormat As String = ""
    Public cnColor1 As Color = Color.White
    Public cnColor2 As Color = Color.White
    Public cnColor3 As Color = Color.White
End Class

Namespace Member
Public Class UserPrivilege

    ''' <summary>
    ''' This table is shared by the whole application and stays Nothing until LoadPrivilege runs.
    ''' Permission treats Nothing as privileges not yet configured.
    ''' </summary>
    Public Shared dtPriv As DataTable
    Public Shared Function LoadPrivilege(OfficerGroup As String) As Boolean
        Dim sqlcmd As String
        Dim objdb As Database.DbExecute = New Database.DbExecute()
        ' The result starts as success and becomes False only when the database reports an error
        ' or the group has no roles.
        LoadPrivilege = True
        dtPriv = New DataTable()

        sqlcmd = "SELECT lib_ptofficerrole.roleid ,  lib_ptofficerrole.roleinitial"
        sqlcmd = sqlcmd & " FROM lib_ptofficerrole, "
        sqlcmd = sqlcmd & "  lib_ptofficeraccess,"
        sqlcmd = sqlcmd & "  lib_ptofficergroup"
        ' Single quotes are doubled so the group id stays inside the SQL string literal. The three
        ' tables are joined to list the roles granted to this group.
        sqlcmd = sqlcmd & " WHERE lib_ptofficergroup.offgrpid = '" & Replace(OfficerGroup, "'", "''") & "'"
        sqlcmd = sqlcmd & "  AND lib_ptofficergroup.offgrpid = lib_ptofficeraccess.offgrpid"
        sqlcmd = sqlcmd & "  AND lib_ptofficeraccess.roleid  = lib_ptofficerrole.roleid"

        ' No parameters are passed, because the group id is embedded in the SQL text.
        dtPriv = objdb.GetRows(sqlcmd, New Database.SQLParam() {})
        Dim tmpError As String
        ' A Nothing result with no error text still returns True and leaves dtPriv Nothing, so
        ' later Permission calls warn and deny.
        If dtPriv Is Nothing Then
            tmpError = objdb.GetError()
            If tmpError <> "" Then
                MessageBox.Show(tmpError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                LoadPrivilege = False
            End If
        ElseIf dtPriv.Rows.Count = 0 Then
            MessageBox.Show("โปรดตั้งค่าสิทธิ์การใช้ก่อนใช้งาน", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            LoadPrivilege = False
        End If

    End Function
    ''' <summary>
    ''' Returns True when any loaded row's roleinitial equals PrivName. If no table was loaded, it
    ''' shows the same warning as LoadPrivilege and returns False.
    ''' </summary>
    Public Shared Function Permission(PrivName As String) As Boolean
        Permission = False
        If dtPriv Is Nothing Then
            MessageBox.Show("โปรดตั้งค่าสิทธิ์การใช้ก่อนใช้งาน", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Function
        End If
        ' Quotes are doubled for the DataTable filter expression, so a name such as a'b is
        ' searched as 'a''b'.
        Dim tmpDR() As DataRow = dtPriv.Select("roleinitial = '" & Replace(PrivName, "'", "''") & "'")
        If tmpDR.Count > 0 Then
            Permission = True
        End If

    End Function

End Class
''' <summary>
''' These shared fields hold one user's profile for the whole application, and nothing in this class
''' fills them.
''' </summary>
Public Class Users
    Public Shared UserID As String
    Public Shared UserName As String
    Public Shared OfficerGroup As String
    Public Shared IdenID As String
    Public Shared Prefix As String
    Public Shared FnameTh As String
    Public Shared LnameTh As String
    Public Shared FnameEn As String
    Public Shared LnameEn As String
    Public Shared Gender As String
    Public Shared BirthDate As String
    Public Shared Email As String
    Public Shared Mobile As String
    Public Shared TelOfficer As String
    Public Shared TelHome As String
    Public Shared Address As String
    Public Shared PicPath As String

End Class 'End users Class

End Namespace
