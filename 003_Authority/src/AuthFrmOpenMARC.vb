' Reads one or more MARC authority files, splits them into records and fields using the MARC
' terminator characters, and keeps each record that has a 150 heading in in-memory DataTables
' keyed by a running AUTHID. LoadFile runs from the Load event after the tables are built. It
' passes 150, 450 and 550 data through CreateView, which reorders and recases subfields and adds a
' display string used for listing and searching. Search and the show-all button refill the record
' list from DT_AUTHORITY; clicking a record copies its rows into the worksheet grid, sorts them by
' tag and rebuilds DT_TEMP_AUTHORITY_LOAD and the leader. On OK the caller reads ReturnMARC,
' ReturnLeader1 and ReturnImportFlag, which reflect the last record clicked.
Imports BelsaVik
Imports BelsaVik.Library

''' <summary>
''' Class นี้จะทำหน้าที่นำเข้า MARC ทีละ 1 ไฟล์ ข้อมูลจะถูก สร้าง View เป็นแบบ Temp 
''' และจะถูกโอน ไปยัง dgvwork sheet ทั้งนี้ ผู้ใช้สามารถ เลือกเอาเฉพาะบาง record แล้ว import ได้
''' </summary>
''' <remarks></remarks>
Public Class AuthFrmOpenMARC
    Inherits _inheritForm
    Implements ItfAuthority
    ''' <summary>
    ''' Variable นี้จะใช้ เก็บค่า File ทั้งหมดที่ผู้ใช้เลือก
    ''' </summary>
    ''' <remarks></remarks>
    Private All_File() As String
    ''' <summary>
    ''' CreateView and the 550 branch split on this value, while LoadFile writes SubfieldCode in
    ''' place of each 0x1F delimiter; both start from LibConfig.SubfieldCode, and they must stay
    ''' equal or the splits find no delimiters.
    ''' </summary>
    Private Subfield_code As String = Library.LibConfig.SubfieldCode
    ''' <summary>
    ''' ตัวแปรนี้จะทำหน้าที่ แทนค่า AuthorityID เองโดยอัตโนมัติ 
    ''' </summary>
    ''' <remarks></remarks>
    Private AuthorityID As Integer = 0
    ''' <summary>
    ''' ตัวแปรชุดนี้จะทำการเก็บค่าข้อมูลทั้งหมด ที่อยู่ใน MARC เอาไว้ รวมถึง  TAGs ต่าง ๆ ที่ใช้ในการสร้าง แง่มุมของการ Search 
    ''' </summary>
    ''' <remarks></remarks>
    Private DT_AUTHORITY, DT_SEE, DT_SEE_ALSO, DT_ACCESSORY As DataTable
    ''' <summary>
    ''' Per-record staging tables: LoadFile clears them at the start of each record and copies their
    ''' rows into the DT_ tables only when the record produced a 150 heading, so a record without
    ''' one leaves no rows anywhere.
    ''' </summary>
    Private DT_TEMP_AUTHORITY, DT_TEMP_SEE, DT_TEMP_SEE_ALSO, DT_TEMP_ACCESSORY As DataTable
    Private Dt_AuthExp As DataTable
    ''' <summary>
    ''' Holds the relation of the 550 field being parsed; LoadFile resets it to RT before each 550
    ''' and may change it to BT or NT from the $w code.
    ''' </summary>
    Private relation_symbol As String = "RT"
    ''' <summary>
    ''' ตัวแปรชุดนี้ เพื่อเก็บค่า ต่าง ๆ ของ แถบที่จะนำไปแสดงใน Worksheet
    ''' </summary>
    ''' <remarks></remarks>
    Private DT_TEMP_AUTHORITY_LOAD As DataTable
    ''' <summary>
    ''' ประเภทของหลักฐาน
    ''' </summary>
    ''' <remarks></remarks>
    Private AuthorityTypeID As String = "2"
    Private AuthoritySeeStatus As String
    ''' <summary>
    ''' รหัสของ record ที่ถูก เลือก จาก แถบ
    ''' </summary>
    ''' <remarks></remarks>
    Private Process_Auth_ID As String = ""
    ''' <summary>
    ''' รหัสองค์กร
    ''' </summary>
    ''' <remarks></remarks>
    Private OrgCode As String = Library.LibConfig.OrgCode
    ''' <summary>
    ''' รหัส เชื่อม ข้อมูล
    ''' </summary>
    ''' <remarks></remarks>
    Public SubfieldCode As String = Library.LibConfig.SubfieldCode
    Private List_BT As DataTable
    Private List_NT As DataTable
    Private List_RT As DataTable
    ''' <summary>
    ''' leader of the selected marc record
    ''' </summary>
    ''' <remarks></remarks>
    Private ReturnLeader As String = ""
    ''' <summary>
    ''' Set by the constructor; only the value "edit" makes btnOK ask how to import, and any other
    ''' value gives ImportFlag "new".
    ''' </summary>
    Private AuthorityMode As String = "new"
    ''' <summary>
    ''' Stays "replace" until btnOK sets it, so a caller reading ReturnImportFlag after Cancel gets
    ''' "replace".
    ''' </summary>
    Private ImportFlag As String = "replace"
    ''' <summary>
    ''' ใช้ในการกำหนดว่าจะ import ไฟล์ใด
    ''' </summary>
    ''' <param name="allFile"></param>
    ''' <param name="authority_mode"></param>
    ''' <remarks></remarks>
    Sub New(ByVal allFile() As String, ByVal authority_mode As String)
        InitializeComponent()
        ' Only stored here; the files are read when the form loads, and a Nothing array gives an
        ' empty list.
        All_File = allFile
        AuthorityMode = authority_mode
        Me.Text = "นำเข้าระเบียนหลักฐาน"
    End Sub
#Region "REGION ContentPanel as ItfAuthority"
    Public ReadOnly Property getForm As Windows.Forms.Form Implements ItfAuthority.getForm
        Get
            Return Me
        End Get
    End Property
    Public WriteOnly Property ParentPanel As System.Windows.Forms.Panel Implements ItfAuthority.ParentPanel
        Set(ByVal Value As System.Windows.Forms.Panel)

        End Set
    End Property
#End Region
    Public ReadOnly Property ReturnLeader1() As String
        Get
            ' Leader of the record last clicked, or empty if no record was clicked.
            Return ReturnLeader
        End Get
    End Property
    Public ReadOnly Property ReturnMARC() As DataTable
        Get
            ' Empty until the user clicks a record, then holds that record's worksheet rows in
            ' sorted order, with REALCONTENT left blank.
            Return DT_TEMP_AUTHORITY_LOAD
        End Get
    End Property
    Public ReadOnly Property ReturnImportFlag() As String
        Get
            ' Holds new, replace, merge or cancel once OK has been pressed.
            Return ImportFlag
        End Get
    End Property
    ''' <summary>
    ''' Builds two forms of a heading from field data whose 0x1F delimiters are already replaced.
    ''' The first is a recased subfield string with $w first, then $a, then the other subfields in
    ''' file order. The second is a display string of the $a text followed by each $v, $x, $y or $z
    ''' joined with "--". It returns them as "subfields\display", and callers split at the first
    ''' backslash. It returns "" when there is no $a.
    ''' </summary>
    Private Function CreateView(ByVal content As String) As String

        ''''''''Create View TAG BIB
        Dim group() As String
        ReDim group(-1)
        group = content.Split(Subfield_code)
        Dim subfield_name As String = ""
        Dim str_asplitdash As String = ""
        Dim str_subdash As String = ""
        Dim str_subA As String = ""
        Dim str_subw As String = ""
        Dim str_title_part As String = ""
        Dim strall As String = ""
        Dim SeeAlso As String = ""
        ' Starts at 1 because element 0 is the text before the first subfield code; empty pieces,
        ' such as from two codes in a row, are skipped.
        For i As Integer = 1 To group.Length - 1
            If group(i).Length > 0 Then
                ' The first character is the subfield letter; the rest is data, which each branch
                ' recases as first letter upper and the remainder lower.
                subfield_name = group(i).Substring(0, 1).ToString
                Select Case subfield_name
                    Case "a"
                        ' A $a holding only its letter makes Substring(1, 1) throw; the catch then
                        ' clears all $a text gathered so far, which ends in an empty result unless
                        ' a later $a follows.
                        Try
                            str_subA = str_subA & Subfield_code & subfield_name & group(i).ToString.Substring(1, 1).ToUpper.ToString & group(i).ToString.Substring(2).ToLower.ToString
                        Catch ex As Exception
                            str_subA = ""
                        End Try
                    Case "v", "x", "y", "z"
                        Try
                            ' Each subdivision goes into the display string prefixed with "--",
                            ' with any "--" from its second data character on removed. The same
                            ' recased text is also kept as a subfield in str_subdash.
                            str_asplitdash = str_asplitdash & "--" & group(i).ToString.Substring(1, 1).ToUpper.ToString & group(i).ToString.Substring(2).ToLower.ToString.Replace("--", "").ToString
                            ''" ครั้งแรก ต้อง uddercase

                            str_subdash = str_subdash & Subfield_code & subfield_name & group(i).ToString.Substring(1, 1).ToUpper.ToString & group(i).ToString.Substring(2).ToLower.ToString.Replace("--", "").ToString
                        Catch ex As Exception
                        End Try
                        'สำหรับ Sub w

                    Case "w"
                        Try
                            ' Only the first data character of $w is kept, lowercased; the 550
                            ' branch of LoadFile reads that character as the relation code.
                            str_subw = str_subw & Subfield_code & subfield_name & group(i).ToString.Substring(1, 1).ToLower.ToString
                        Catch ex As Exception
                        End Try

                    Case Else
                        Try
                            ' Any other subfield keeps its letter and file order but is still
                            ' recased.
                            str_subdash = str_subdash & Subfield_code & subfield_name & group(i).ToString.Substring(1, 1).ToUpper.ToString & group(i).ToString.Substring(2).ToLower.ToString
                        Catch ex As Exception
                        End Try
                End Select
            End If
        Next

        ' Example with $ as the subfield code: input "$aWORLD WAR$xHISTORY$wg" gives str_subw
        ' "$wg", str_subA "$aWorld war", str_subdash "$xHistory" and str_asplitdash "--History".
        ' The result is "$wg$aWorld war$xHistory\World war--History".
        Try
            str_title_part = str_subw & str_subA & str_subdash
            ' Substring(2) drops the code character and the letter a, so with a one-character
            ' subfield code the display starts with the plain heading text. Only the first $a
            ' loses its prefix; later ones keep theirs. With no $a this throws and the result is
            ' "".
            SeeAlso = str_subA.Substring(2).ToString & str_asplitdash
            strall = str_title_part & "\" & SeeAlso
        Catch ex As Exception
            strall = ""
        End Try

        Return strall
    End Function
    ''' <summary>
    ''' Builds every working table before LoadFile runs, since LoadFile fills them; column order
    ''' matters because all rows are added by position.
    ''' </summary>
    Private Sub AuthFrmOpenMARC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DT_AUTHORITY = New DataTable("DT_AUTHORITY")
        DT_AUTHORITY.Columns.Add("AUTHID", GetType(String))
        DT_AUTHORITY.Columns.Add("TAGID", GetType(String))
        DT_AUTHORITY.Columns.Add("INDC1", GetType(String))
        DT_AUTHORITY.Columns.Add("INDC2", GetType(String))
        DT_AUTHORITY.Columns.Add("SUBFIELD", GetType(String))
        DT_AUTHORITY.Columns.Add("OPACVIEW", GetType(String))
        DT_AUTHORITY.Columns.Add("LEADER", GetType(String))

        DT_ACCESSORY = New DataTable("DT_ACCESSORY")
        DT_ACCESSORY.Columns.Add("AUTHID", GetType(String))
        DT_ACCESSORY.Columns.Add("TAGID", GetType(String))
        DT_ACCESSORY.Columns.Add("INDC1", GetType(String))
        DT_ACCESSORY.Columns.Add("INDC2", GetType(String))
        DT_ACCESSORY.Columns.Add("SUBFIELD", GetType(String))
        DT_ACCESSORY.Columns.Add("SOURCE", GetType(String))

        DT_SEE = New DataTable("DT_SEE")
        DT_SEE.Columns.Add("AUTHID", GetType(String))
        DT_SEE.Columns.Add("TAGID", GetType(String))
        DT_SEE.Columns.Add("INDC1", GetType(String))
        DT_SEE.Columns.Add("INDC2", GetType(String))
        DT_SEE.Columns.Add("SUBFIELD", GetType(String))
        DT_SEE.Columns.Add("OPACVIEW", GetType(String))
        DT_SEE.Columns.Add("SYMBOL", GetType(String))
        ' LoadFile's Rows.Add calls give fewer values than these tables have columns, so SOURCE
        ' here, SOURCE and REFID in DT_SEE_ALSO, and SOURCE in DT_ACCESSORY stay null.
        DT_SEE.Columns.Add("SOURCE", GetType(String))

        DT_SEE_ALSO = New DataTable("DT_SEE_ALSO")
        DT_SEE_ALSO.Columns.Add("AUTHID", GetType(String))
        DT_SEE_ALSO.Columns.Add("TAGID", GetType(String))
        DT_SEE_ALSO.Columns.Add("INDC1", GetType(String))
        DT_SEE_ALSO.Columns.Add("INDC2", GetType(String))
        DT_SEE_ALSO.Columns.Add("SUBFIELD", GetType(String))
        DT_SEE_ALSO.Columns.Add("OPACVIEW", GetType(String))
        DT_SEE_ALSO.Columns.Add("SYMBOL", GetType(String))
        DT_SEE_ALSO.Columns.Add("SOURCE", GetType(String))
        DT_SEE_ALSO.Columns.Add("REFID", GetType(String))

        'Create TEMP_AUTHORITY
        DT_TEMP_AUTHORITY = New DataTable("DT_TEMP_AUTHORITY")
        DT_TEMP_AUTHORITY.Columns.Add("AUTHID", GetType(String))
        DT_TEMP_AUTHORITY.Columns.Add("TAGID", GetType(String))
        DT_TEMP_AUTHORITY.Columns.Add("INDC1", GetType(String))
        DT_TEMP_AUTHORITY.Columns.Add("INDC2", GetType(String))
        DT_TEMP_AUTHORITY.Columns.Add("SUBFIELD", GetType(String))
        DT_TEMP_AUTHORITY.Columns.Add("OPACVIEW", GetType(String))
        DT_TEMP_AUTHORITY.Columns.Add("LEADER", GetType(String))

        DT_TEMP_SEE = New DataTable("DT_TEMP_SEE")
        DT_TEMP_SEE.Columns.Add("AUTHID", GetType(String))
        DT_TEMP_SEE.Columns.Add("TAGID", GetType(String))
        DT_TEMP_SEE.Columns.Add("INDC1", GetType(String))
        DT_TEMP_SEE.Columns.Add("INDC2", GetType(String))
        DT_TEMP_SEE.Columns.Add("SUBFIELD", GetType(String))
        DT_TEMP_SEE.Columns.Add("OPACVIEW", GetType(String))
        DT_TEMP_SEE.Columns.Add("SYMBOL", GetType(String))

        DT_TEMP_SEE_ALSO = New DataTable("DT_TEMP_SEE_ALSO")
        DT_TEMP_SEE_ALSO.Columns.Add("AUTHID", GetType(String))
        DT_TEMP_SEE_ALSO.Columns.Add("TAGID", GetType(String))
        DT_TEMP_SEE_ALSO.Columns.Add("INDC1", GetType(String))
        DT_TEMP_SEE_ALSO.Columns.Add("INDC2", GetType(String))
        DT_TEMP_SEE_ALSO.Columns.Add("SUBFIELD", GetType(String))
        DT_TEMP_SEE_ALSO.Columns.Add("OPACVIEW", GetType(String))
        DT_TEMP_SEE_ALSO.Columns.Add("SYMBOL", GetType(String))

        DT_TEMP_ACCESSORY = New DataTable("DT_TEMP_ACCESSORY")
        DT_TEMP_ACCESSORY.Columns.Add("AUTHID", GetType(String))
        DT_TEMP_ACCESSORY.Columns.Add("TAGID", GetType(String))
        DT_TEMP_ACCESSORY.Columns.Add("INDC1", GetType(String))
        DT_TEMP_ACCESSORY.Columns.Add("INDC2", GetType(String))
        DT_TEMP_ACCESSORY.Columns.Add("SUBFIELD", GetType(String))

        '''''''''''''''''''''''สำหรับการเรียง'''''''''''''
        List_BT = New DataTable("List_BT")
        List_BT.Columns.Add("RELATION", GetType(String))
        List_BT.Columns.Add("CONTENT", GetType(String))
        List_BT.Columns.Add("REALCONTENT", GetType(String))
        List_NT = New DataTable("List_NT")
        List_NT.Columns.Add("RELATION", GetType(String))
        List_NT.Columns.Add("CONTENT", GetType(String))
        List_NT.Columns.Add("REALCONTENT", GetType(String))
        List_RT = New DataTable("List_RT")
        List_RT.Columns.Add("RELATION", GetType(String))
        List_RT.Columns.Add("CONTENT", GetType(String))
        List_RT.Columns.Add("REALCONTENT", GetType(String))

        ' Same columns as the worksheet's tag, indicators and content plus a blank REALCONTENT;
        ' this is the table ReturnMARC hands to the caller.
        DT_TEMP_AUTHORITY_LOAD = New DataTable("DT_TEMP_AUTHORITY_LOAD")
        DT_TEMP_AUTHORITY_LOAD.Columns.Add("TAGID", GetType(String))
        DT_TEMP_AUTHORITY_LOAD.Columns.Add("INDC1", GetType(String))
        DT_TEMP_AUTHORITY_LOAD.Columns.Add("INDC2", GetType(String))
        DT_TEMP_AUTHORITY_LOAD.Columns.Add("SUBFIELD", GetType(String))
        DT_TEMP_AUTHORITY_LOAD.Columns.Add("REALCONTENT", GetType(String))

        ' Must come after the tables are created; every file is parsed before the form is first
        ' shown.
        LoadFile()

    End Sub
    ''' <summary>
    ''' Parses every file in All_File, numbering records with AuthorityID in order across all files.
    ''' Each kept record becomes one DT_AUTHORITY row from its first 150 field, plus rows in DT_SEE
    ''' for 450, DT_SEE_ALSO for 550 and DT_ACCESSORY for all other tags. AuthorityID grows for
    ''' every record, including those dropped for lacking a 150, so listed IDs can have gaps.
    ''' </summary>
    Private Sub LoadFile()

        Dim Temp_Import_File_MARC() As String
        ReDim Temp_Import_File_MARC(-1)
        Dim MARC_Single_Record() As String
        ReDim MARC_Single_Record(-1)
        Dim MARC_VARIABLEINDEX As String = ""
        Dim MARC_VARIABLETAG As String = ""
        Dim MARC_VARIABLEI1 As String = ""
        Dim MARC_VARIABLEI2 As String = ""
        Dim str_subfield As String = ""
        Dim is_add As Boolean = False
        Dim Check_value As String = ""
        Dim Titlepart As String = ""
        Dim SeeAlso As String = ""
        Dim LEADER As String = ""
        Dim group_detail_split_un() As String
        ReDim group_detail_split_un(-1)

        If All_File Is Nothing Then Return

        For Each file As String In All_File

            ' StreamReader detects a byte order mark and otherwise reads the file as UTF-8.
            Dim str_reader As New IO.StreamReader(file)
            Dim alltext As String = str_reader.ReadToEnd
            str_reader.Close()

            ' 0x1D ends each MARC record; the piece after the last terminator is not a record,
            ' which is why the loop stops at Length - 2.
            Temp_Import_File_MARC = alltext.Split(Chr(&H1D))

            For i As Integer = 0 To Temp_Import_File_MARC.Length - 2
                ' This number is the AUTHID that ties one record's rows together across all four
                ' tables.
                AuthorityID += 1
                DT_TEMP_ACCESSORY.Rows.Clear()
                DT_TEMP_AUTHORITY.Rows.Clear()
                DT_TEMP_SEE.Rows.Clear()
                DT_TEMP_SEE_ALSO.Rows.Clear()
                ' 0x1E ends each field, so element 0 is the leader plus directory, and the last
                ' element is the text after the final field terminator, which the field loop
                ' skips.
                MARC_Single_Record = Temp_Import_File_MARC(i).Split(Chr(&H1E))
                ' Needs at least 24 characters; a shorter piece throws here, and nothing in this
                ' method catches it.
                LEADER = MARC_Single_Record(0).Substring(0, 24).ToString
                ' The rest of element 0 is the directory, read 12 characters per field: three for
                ' the tag, then length and start position. Length and start position are not read,
                ' because field data is taken from the split.
                MARC_VARIABLEINDEX = MARC_Single_Record(0).Substring(24).ToString

                ' Field n is paired with the nth directory entry, so the directory must list
                ' fields in the same order as the data.
                For field As Integer = 1 To MARC_Single_Record.Length - 2

                    MARC_VARIABLETAG = MARC_VARIABLEINDEX.Substring(0, 3)
                    Select Case MARC_VARIABLETAG
                        ' Tags are compared as strings, so every tag from "001" to "009" in
                        ' character order lands here. These control fields have no indicators, so
                        ' the whole field data is stored and the indicators are left blank.
                        Case "001" To "009" 'กลุ่มเลข และข้อมูลการเก็บ
                            DT_TEMP_ACCESSORY.Rows.Add(AuthorityID, MARC_VARIABLETAG, "", "", MARC_Single_Record(field).ToString)
                        Case "150"
                            ' Characters 0 and 1 are the two indicators. From index 2 on is the
                            ' subfield data, whose 0x1F delimiters become the configured subfield
                            ' code before CreateView splits on it.
                            Check_value = MARC_Single_Record(field).Substring(2).ToString
                            Check_value = Check_value.Replace(Chr(31), SubfieldCode)
                            MARC_VARIABLEI1 = MARC_Single_Record(field).Substring(0, 1).ToString
                            MARC_VARIABLEI2 = MARC_Single_Record(field).Substring(1, 1).ToString
                            Check_value = CreateView(Check_value)

                            ' An empty view means the heading had no usable $a, so no 150 row is
                            ' added and the whole record is dropped later.
                            If Check_value <> "" Then
                                Try
                                    ' The part before the first backslash becomes SUBFIELD, shown
                                    ' in the worksheet, and the part after becomes OPACVIEW,
                                    ' listed and searched; a backslash inside the heading data
                                    ' moves this split.
                                    Titlepart = Check_value.Substring(0, Check_value.IndexOf("\").ToString)
                                    SeeAlso = Check_value.Substring(Check_value.IndexOf("\") + 1).ToString
                                Catch ex As Exception
                                    Titlepart = ""
                                    SeeAlso = ""
                                End Try
                                ' Every 150 in the record adds a row here, but only the first one
                                ' is copied to DT_AUTHORITY below.
                                DT_TEMP_AUTHORITY.Rows.Add(AuthorityID.ToString, MARC_VARIABLETAG, MARC_VARIABLEI1, MARC_VARIABLEI2, Titlepart, SeeAlso, LEADER)
                            End If

                        Case "450" 'See
                            Check_value = MARC_Single_Record(field).Substring(2).ToString
                            Check_value = Check_value.Replace(Chr(31), SubfieldCode)
                            MARC_VARIABLEI1 = MARC_Single_Record(field).Substring(0, 1).ToString
                            MARC_VARIABLEI2 = MARC_Single_Record(field).Substring(1, 1).ToString
                            Check_value = CreateView(Check_value)

                            If Check_value <> "" Then
                                Try
                                    Titlepart = Check_value.Substring(0, Check_value.IndexOf("\").ToString)
                                    SeeAlso = Check_value.Substring(Check_value.IndexOf("\") + 1).ToString
                                Catch ex As Exception
                                    Titlepart = ""
                                    SeeAlso = ""
                                End Try
                                ' 450 rows carry the symbol USE, and like 150 they are left out
                                ' when CreateView returns empty.
                                DT_TEMP_SEE.Rows.Add(AuthorityID.ToString, MARC_VARIABLETAG, MARC_VARIABLEI1, MARC_VARIABLEI2, Titlepart, SeeAlso, "USE")
                            End If
                        Case "550" 'See also 550 w
                            ' Reset for each 550 so a relation set by an earlier 550 does not
                            ' carry over.
                            relation_symbol = "RT"
                            Check_value = MARC_Single_Record(field).Substring(2).ToString
                            Check_value = Check_value.Replace(Chr(31), SubfieldCode)
                            MARC_VARIABLEI1 = MARC_Single_Record(field).Substring(0, 1).ToString
                            MARC_VARIABLEI2 = MARC_Single_Record(field).Substring(1, 1).ToString
                            Check_value = CreateView(Check_value)
                            ' Scans the CreateView output, where $w has been moved first and cut
                            ' to one lowercase character: g gives BT, h gives NT and any other
                            ' letter gives RT. If several $w appear, the last one wins. For
                            ' "$wg$aWorld war\World war" the symbol is BT.
                            group_detail_split_un = Check_value.Split(Subfield_code)
                            For j As Integer = 1 To group_detail_split_un.Length - 1
                                If group_detail_split_un(j).Length > 0 AndAlso group_detail_split_un(j).Substring(0, 1).ToString = "w" Then
                                    If group_detail_split_un(j).Length > 1 Then
                                        Select Case group_detail_split_un(j).Substring(1, 1).ToString
                                            Case "g"
                                                relation_symbol = "BT"
                                            Case "h"
                                                relation_symbol = "NT"
                                            Case Else
                                                relation_symbol = "RT"
                                        End Select
                                        is_add = True
                                    End If

                                Else
                                    str_subfield = str_subfield & Subfield_code & Trim(group_detail_split_un(j)).ToString
                                End If
                            Next
                            If Check_value <> "" Then
                                Try
                                    Titlepart = Check_value.Substring(0, Check_value.IndexOf("\").ToString)
                                    SeeAlso = Check_value.Substring(Check_value.IndexOf("\") + 1).ToString
                                Catch ex As Exception
                                    Titlepart = ""
                                    SeeAlso = ""
                                End Try
                                ' Like 150 and 450, a 550 whose view is empty is left out.
                                DT_TEMP_SEE_ALSO.Rows.Add(AuthorityID, MARC_VARIABLETAG, MARC_VARIABLEI1, MARC_VARIABLEI2, Titlepart, SeeAlso, relation_symbol)
                            End If
                        Case Else
                            ' Other tags skip CreateView: the data keeps its case and subfield
                            ' order, and only the delimiters are replaced.
                            Check_value = MARC_Single_Record(field).Substring(2).ToString
                            Check_value = Check_value.Replace(Chr(31), SubfieldCode)
                            MARC_VARIABLEI1 = MARC_Single_Record(field).Substring(0, 1).ToString
                            MARC_VARIABLEI2 = MARC_Single_Record(field).Substring(1, 1).ToString
                            DT_TEMP_ACCESSORY.Rows.Add(AuthorityID, MARC_VARIABLETAG, MARC_VARIABLEI1, MARC_VARIABLEI2, Check_value)
                    End Select
                    ' Moves to the next 12-character directory entry so the next field reads its
                    ' own tag.
                    MARC_VARIABLEINDEX = MARC_VARIABLEINDEX.Substring(12).ToString
                Next
                ' A record without a usable 150 is dropped whole, including its 450, 550 and other
                ' fields.
                If DT_TEMP_AUTHORITY.Rows.Count > 0 Then
                    ' Only the first 150 row is kept as the heading; column 0 is AUTHID.
                    DT_AUTHORITY.Rows.Add(DT_TEMP_AUTHORITY.Rows(0)(0).ToString, _
                                          DT_TEMP_AUTHORITY.Rows(0)("TAGID").ToString, _
                                          DT_TEMP_AUTHORITY.Rows(0)("INDC1").ToString, _
                                          DT_TEMP_AUTHORITY.Rows(0)("INDC2").ToString, _
                                          DT_TEMP_AUTHORITY.Rows(0)("SUBFIELD").ToString, _
                                          DT_TEMP_AUTHORITY.Rows(0)("OPACVIEW").ToString, _
                                          DT_TEMP_AUTHORITY.Rows(0)("LEADER").ToString)
                    For Each DT_See_row As DataRow In DT_TEMP_SEE.Rows
                        DT_SEE.Rows.Add(DT_See_row("AUTHID").ToString, DT_See_row("TAGID").ToString, DT_See_row("INDC1").ToString, DT_See_row("INDC2").ToString, DT_See_row("SUBFIELD").ToString, DT_See_row("OPACVIEW").ToString, DT_See_row("SYMBOL").ToString)
                    Next
                    For Each DT_SeeAlso_row As DataRow In DT_TEMP_SEE_ALSO.Rows
                        DT_SEE_ALSO.Rows.Add(DT_SeeAlso_row("AUTHID").ToString, DT_SeeAlso_row("TAGID").ToString, DT_SeeAlso_row("INDC1").ToString, DT_SeeAlso_row("INDC2").ToString, DT_SeeAlso_row("SUBFIELD").ToString, DT_SeeAlso_row("OPACVIEW").ToString, DT_SeeAlso_row("SYMBOL").ToString)
                    Next
                    For Each DT_Accessory_row As DataRow In DT_TEMP_ACCESSORY.Rows
                        DT_ACCESSORY.Rows.Add(DT_Accessory_row("AUTHID").ToString, DT_Accessory_row("TAGID").ToString, DT_Accessory_row("INDC1").ToString, DT_Accessory_row("INDC2").ToString, DT_Accessory_row("SUBFIELD").ToString)
                    Next

                End If

                ' Lets the form process pending messages between records so the window stays
                ' responsive during a long load.
                Application.DoEvents()
            Next
        Next

        ' Each list row is an unchecked box, the AUTHID and the display text; the click handler
        ' finds the record through the AUTHID cell.
        dgvAuthority.Rows.Clear()
        For Each dr As DataRow In DT_AUTHORITY.Rows
            dgvAuthority.Rows.Add(False, dr("AUTHID").ToString, dr("OPACVIEW").ToString)
        Next
    End Sub
    Private Sub tsbImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub tsbOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Prepares text for use inside a quoted DataTable.Select LIKE pattern. A single quote is
    ''' doubled so it stays inside the string literal, and [, ], * and % are wrapped in brackets so
    ''' they match as plain characters. Example: O'Neil 50% becomes O''Neil 50[%].
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In value
            Select Case ch
                Case "'"c
                    sb.Append("''")
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Sub Search()
        Dim DR() As DataRow
        ' Matches the text anywhere in OPACVIEW; empty search text gives '%%', which matches every
        ' row.
        DR = DT_AUTHORITY.Select("OPACVIEW LIKE'%" & EscapeLikeValue(txtSearch.Text) & "%'")
        ' With no match the list keeps what it showed before, and only a message appears.
        If DR.Length = 0 Then
            MessageBox.Show("ไม่พบรายการที่สืบค้น", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            dgvAuthority.Rows.Clear()
            For i As Integer = 0 To DR.Length - 1
                dgvAuthority.Rows.Add(False, DR(i)("AUTHID").ToString, DR(i)("OPACVIEW").ToString)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shows the clicked record in the worksheet and rebuilds the data the caller receives: the
    ''' heading row, then accessory, see and see-also rows, all sorted by tag.
    ''' </summary>
    Private Sub dgvAuthority_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAuthority.CellClick


        '''''''''''''MOVE TO WORKSHEET'''''''''''''
        dgvWorkSheet.Rows.Clear()

        If dgvAuthority.CurrentRow Is Nothing Then Return
        Dim authid As String = dgvAuthority.CurrentRow.Cells("List_AuthID").Value.ToString
        Process_Auth_ID = authid

        Dim AuthHeader_MOVE() As DataRow
        ' AUTHID values are numbers from LoadFile, so the quoted filter needs no escaping. Each
        ' listed AUTHID has exactly one DT_AUTHORITY row, so index 0 exists.
        AuthHeader_MOVE = DT_AUTHORITY.Select("AUTHID='" & authid & "'")
        ' The last two values are empty strings for the grid's fifth and sixth columns.
        dgvWorkSheet.Rows.Add(AuthHeader_MOVE(0)("TAGID").ToString, _
                              AuthHeader_MOVE(0)("INDC1").ToString, _
                              AuthHeader_MOVE(0)("INDC2").ToString, _
                              AuthHeader_MOVE(0)("SUBFIELD").ToString _
                              , "", "")

        ' ReturnLeader is copied from this text box only at the end of this handler, so later
        ' edits to the box do not reach it.
        txtLeader.Text = AuthHeader_MOVE(0)("LEADER").ToString
        AuthHeader_MOVE = DT_ACCESSORY.Select("AUTHID='" & authid & "'")
        For c As Integer = 0 To AuthHeader_MOVE.Length - 1
            dgvWorkSheet.Rows.Add(AuthHeader_MOVE(c)("TAGID").ToString, _
                                  AuthHeader_MOVE(c)("INDC1").ToString, _
                                  AuthHeader_MOVE(c)("INDC2").ToString, _
                                  AuthHeader_MOVE(c)("SUBFIELD").ToString _
                                  , "", "")
        Next

        AuthHeader_MOVE = DT_SEE.Select("AUTHID='" & authid & "'")
        For c As Integer = 0 To AuthHeader_MOVE.Length - 1
            dgvWorkSheet.Rows.Add(AuthHeader_MOVE(c)("TAGID").ToString, _
                                  AuthHeader_MOVE(c)("INDC1").ToString, _
                                  AuthHeader_MOVE(c)("INDC2").ToString, _
                                  AuthHeader_MOVE(c)("SUBFIELD").ToString _
                                  , "", "")
        Next

        AuthHeader_MOVE = DT_SEE_ALSO.Select("AUTHID='" & authid & "'")
        For c As Integer = 0 To AuthHeader_MOVE.Length - 1
            dgvWorkSheet.Rows.Add(AuthHeader_MOVE(c)("TAGID").ToString, _
                                  AuthHeader_MOVE(c)("INDC1").ToString, _
                                  AuthHeader_MOVE(c)("INDC2").ToString, _
                                  AuthHeader_MOVE(c)("SUBFIELD").ToString _
                                  , "", "")
        Next

        ' Rows are reordered with TagCompare for authority records, so the order in which they
        ' were added does not decide the final order.
        dgvWorkSheet.Sort(New TagCompare(RecordType.Authority))
        ' Rebuilt from the sorted grid, so ReturnMARC follows the displayed order; the grid's
        ' Content column carries the SUBFIELD text.
        DT_TEMP_AUTHORITY_LOAD.Rows.Clear()

        For Each dgvr As DataGridViewRow In dgvWorkSheet.Rows
            DT_TEMP_AUTHORITY_LOAD.Rows.Add(dgvr.Cells("TagID").Value.ToString, _
                              dgvr.Cells("Indc1").Value.ToString, _
                              dgvr.Cells("Indc2").Value.ToString, _
                              dgvr.Cells("Content").Value.ToString, _
                              "")
        Next

        ReturnLeader = txtLeader.Text
    End Sub
    ''' <summary>
    ''' Enter in the search box runs the same search as the button.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            Search()
        End If
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    ''' <summary>
    ''' Restores the full list after a search has narrowed it.
    ''' </summary>
    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        dgvAuthority.Rows.Clear()
        For Each dr As DataRow In DT_AUTHORITY.Rows
            dgvAuthority.Rows.Add(False, dr("AUTHID").ToString, dr("OPACVIEW").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Closing a form shown with ShowDialog this way gives DialogResult Cancel, and ImportFlag is
    ''' left as it is.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' In edit mode DialogImport asks whether to replace (Yes), merge (No) or cancel (any other
    ''' result); otherwise the flag is "new". The form still returns OK when the choice was cancel,
    ''' so the caller must check ReturnImportFlag.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If AuthorityMode = "edit" Then
            Dim diaImp As New DialogImport
            Select Case diaImp.ShowDialog
                Case System.Windows.Forms.DialogResult.Yes
                    ImportFlag = "replace"
                Case System.Windows.Forms.DialogResult.No
                    ImportFlag = "merge"
                Case Else
                    ImportFlag = "cancel"
            End Select
        Else
            ImportFlag = "new"
        End If
        ' Setting DialogResult closes a form shown with ShowDialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
