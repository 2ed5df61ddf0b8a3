' Loads the fine rules for one patron type, item location and item class into public fields that
' callers read after getRule. getRule runs three lookups in order: rates and caps from
' lib_ptpolicy, the fine and grace switches from lib_ptdefinition, and the fine unit from
' lib_Itemclassfinetype. The three keys are set through the constructor or the properties and must
' be in place before getRule. A missing row only shows a message and leaves that step's defaults,
' so getRule can still return True; it returns False only on a reported query error or an
' exception.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Library
Public Class FinePolicy
    Private Const FormID As Integer = 3
    Dim strSQL As String
    Dim pttypeid As String
    Dim itemlocationid As String
    Dim itemclassid As String
    ''' <summary>
    ''' finerate, gracerate, maxfine and maxgrace come from the first lib_ptpolicy row; nvl turns
    ''' null columns into 0.
    ''' </summary>
    Public finerate As Double
    Public gracerate As Double
    Public maxfine As Double
    Public maxgrace As Double
    Public finetype As efinetype
    Enum efinetype
        day = 0
        hour = 1
        None = 2
    End Enum
    Enum efineStatus
        NoFine = 0
        Fine = 1
    End Enum
    Public fineStatus As efineStatus
    Enum eGraceStatus
        useFinerate = 0
        useGracerate = 1
    End Enum
    ''' <summary>
    ''' getRule never resets graceStatus, so it keeps its previous value (useFinerate on a new
    ''' object) when lib_ptdefinition has no row.
    ''' </summary>
    Public graceStatus As eGraceStatus

    Public Property pttype() As String
        Get
            Return pttypeid
        End Get
        Set(ByVal Value As String)
            pttypeid = Value
        End Set
    End Property
    Public Property location() As String
        Get
            Return itemlocationid
        End Get
        Set(ByVal Value As String)
            itemlocationid = Value
        End Set
    End Property
    Public Property itemclass() As String
        Get
            Return itemclassid
        End Get
        Set(ByVal Value As String)
            itemclassid = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Sets the three keys that getRule filters by; the parameterless constructor leaves them
    ''' Nothing until the properties are set.
    ''' </summary>
    Public Sub New(ByVal _pttypeid As String, ByVal _itemlocationid As String, ByVal _itemclassid As String)
        pttypeid = _pttypeid
        itemlocationid = _itemlocationid
        itemclassid = _itemclassid
    End Sub
    Public Function getRule() As Boolean
        ' These are the defaults left when a lookup finds no row: no fine, zero rates and caps,
        ' and fines counted per day.
        fineStatus = efineStatus.NoFine
        maxfine = 0
        finerate = 0
        gracerate = 0
        maxgrace = 0
        finetype = efinetype.day

        Try
            strSQL = "select nvl(fine,0) as fine ,nvl(maxfine,0) as maxfine ,nvl(grace,0) as grace,nvl(maxfinegrace,0) as maxfinegrace from lib_ptpolicy "
            strSQL &= " where pttypeid = :pttypeid"
            strSQL &= " and locationid = :locationid"
            strSQL &= " and itemclassid = :itemclassid"

            Dim paramList As SQLParam() = { _
                       New SQLParam(":pttypeid", pttypeid, , 100), _
                       New SQLParam(":locationid", itemlocationid, , 100), _
                       New SQLParam(":itemclassid", itemclassid, , 100) _
            }

            Dim db As New DbExecute()
            Dim dt As DataTable = db.GetRows(strSQL, paramList)
            ' When dt is Nothing but no error text is reported, execution falls through to the
            ' next lookup without any message.
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "1", "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ElseIf dt.Rows.Count = 0 Then

                ' A missing rate rule only warns, naming the branch, item class and patron type;
                ' the rates stay 0 and getRule continues.
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบกฎอัตราค่าปรับ โปรดตรวจสอบนโยบายยืมคืน ที่ " & vbNewLine & _
                                                                  "งานผู้ดูแลระบบ > งานบริการยืมคืน > นโยบายยืมคืน > แท็ปนโยบายยืมคืน " & vbNewLine & _
                                                         "สำหรับสาขาห้องสมุด {0} " + vbNewLine + "ประเภททรัพยากร {1} " & vbNewLine & "ประเภทสมาชิก {2}", CirUtil.GetLocationName(itemlocationid), CirMod.getItemClassName(itemclass), CirMod.getPatrontypeName(pttype)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf dt.Rows.Count > 0 Then
                finerate = dt.Rows.Item(0).Item("FINE")
                maxfine = dt.Rows.Item(0).Item("MAXFINE")
                gracerate = dt.Rows.Item(0).Item("GRACE")
                maxgrace = dt.Rows.Item(0).Item("MAXFINEGRACE")
            End If

        Catch ex As Exception
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "{0}.{1}.{2}.{3}", "03", FormID, "1", "3") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        Try
            ' nvl makes a null switch count as on: null finestatus means Fine and null gracestatus
            ' means useGracerate, and only "0" turns either off.
            strSQL = "select nvl(finestatus,1) as finestatus,nvl(gracestatus,1) as gracestatus from lib_ptdefinition "
            strSQL &= " where pttypeid = :pttypeid"
            strSQL &= " and locationid = :locationid"

            Dim paramList As SQLParam() = { _
                   New SQLParam(":pttypeid", pttypeid, , 100), _
                   New SQLParam(":locationid", itemlocationid, , 100) _
            }

            Dim db As New DbExecute()
            Dim dt As DataTable = db.GetRows(strSQL, paramList)
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "1", "4") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ElseIf dt.Rows.Count = 0 Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบกฏการคิดค่าปรับของประเภทสมาชิกโปรดตรวจสอบนโยบายด้านสมาชิก ที่ " & vbNewLine & _
                                                                            "งานผู้ดูแลระบบ > งานบริการยืมคืน > นโยบายยืมคืน > แท็ปนโยบายด้านสมาชิก " & vbNewLine & _
                                                                          "สำหรับสาขาห้องสมุด {0}" + vbNewLine + "ประเภทสมาชิก {1}", CirUtil.GetLocationName(itemlocationid), CirMod.getPatrontypeName(pttype)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Without a patron-type definition, fines are off for this patron type.
                fineStatus = efineStatus.NoFine

            ElseIf dt.Rows.Count > 0 Then
                If dt.Rows.Item(0).Item("FINESTATUS").ToString = "0" Then
                    fineStatus = efineStatus.NoFine
                Else
                    fineStatus = efineStatus.Fine
                End If

                If dt.Rows.Item(0).Item("GRACESTATUS").ToString = "0" Then
                    graceStatus = eGraceStatus.useFinerate
                Else
                    graceStatus = eGraceStatus.useGracerate
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "1", "6") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        Try
            strSQL = "select * from lib_Itemclassfinetype "
            strSQL &= " where itemclassid = :itemclassid"
            strSQL &= " and locationid = :locationid"

            Dim paramList As SQLParam() = { _
               New SQLParam(":itemclassid", itemclassid, , 100), _
               New SQLParam(":locationid", itemlocationid, , 100) _
            }

            Dim db As New DbExecute()
            Dim dt As DataTable = db.GetRows(strSQL, paramList)
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "1", "7") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ElseIf dt.Rows.Count = 0 Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบกฎรูปแบบการปรับ โปรดตรวจสอบนโยบายด้านทรัพยากร ที่ " & vbNewLine & _
                                                                       "งานผู้ดูแลระบบ > งานบริการยืมคืน > นโยบายยืมคืน > แท็ปนโยบายด้านทรัพยากร " & vbNewLine & _
                                                              "สำหรับสาขาห้องสมุด {0} " + vbNewLine + "ประเภททรัพยากร {1}", CirUtil.GetLocationName(itemlocationid), CirMod.getItemClassName(itemclass)), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf dt.Rows.Count > 0 Then
                ' FINETYPE values 0, 1 and 2 map to day, hour and None, and any other number keeps
                ' the day default. Non-numeric text throws; the catch below reports it and getRule
                ' returns False.
                Select Case CInt(dt.Rows.Item(0).Item("FINETYPE").ToString)
                    Case 0
                        finetype = efinetype.day
                    Case 1
                        finetype = efinetype.hour
                    Case 2
                        finetype = efinetype.None
                End Select
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "1", "9") + " " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        ' Returns True even when rows were missing, so callers must still check the fields,
        ' especially fineStatus and finetype.
        Return True
    End Function
End Class
