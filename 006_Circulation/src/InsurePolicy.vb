' Answers two deposit questions for circulation: whether a patron type at a library location is
' exempt from the deposit, and how large the deposit for one item is. The two-argument constructor
' runs getRule at once, which reads insurestatus from lib_ptdefinition and sets the flag behind
' isExceptInsure. The parameterless constructor leaves both ids unset, so they must be assigned
' before getRule is called. getItemInsure does not depend on that rule: it uses the InsureType
' parameter to choose between a fixed value for the item's class and a percentage of the item's
' price. Errors are shown in message boxes rather than thrown.
Imports BelsaVik

Public Class InsurePolicy

    Private Const FormID As Integer = 43

    Private strSQL As String

    Private pttypeid_ As String
    Public Property pttypeid() As String
        Get
            Return pttypeid_
        End Get
        Set(ByVal value As String)
            pttypeid_ = value
        End Set
    End Property

    Private locationid_ As String
    Public Property locationid() As String
        Get
            Return locationid_
        End Get
        Set(ByVal value As String)
            locationid_ = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as False and only changes on a successful lookup, so a failed or empty lookup keeps
    ''' the previous value.
    ''' </summary>
    Private ExceptInsure As Boolean = False
    Public ReadOnly Property isExceptInsure() As Boolean
        Get
            Return ExceptInsure
        End Get
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal locationid As String, ByVal pttypeid As String)
        Me.pttypeid_ = pttypeid
        Me.locationid_ = locationid
        ' The Boolean result is discarded; any failure has already been shown to the user.
        getRule()
    End Sub

    Friend Function getRule() As Boolean
        Try
            strSQL = " select insurestatus from lib_ptdefinition where locationid = :locationid and pttypeid = :pttypeid "

            Dim dt As DataTable
            Dim sqlparam(1) As Database.SQLParam
            Dim dbe As Database.DbExecute

            sqlparam(0) = New Database.SQLParam(":locationid", locationid_)
            sqlparam(1) = New Database.SQLParam(":pttypeid", pttypeid_)

            dbe = New Database.DbExecute
            dt = dbe.GetRows(strSQL, sqlparam)

            ' When no table comes back and GetError is empty, nothing is shown and the function
            ' still returns True.
            If dt Is Nothing Then

                If dbe.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbNewLine & dbe.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Else
                ' A missing rule shows a message naming the location and the patron type, but it
                ' returns True and leaves ExceptInsure unchanged.
                If dt.Rows.Count = 0 Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType,
                                                               "ไม่พบกฎการหักค่ามัดจำ โปรดตรวจสอบนโยบายยืมคืน ที่ " & vbNewLine &
                                                               "งานผู้ดูแลระบบ > งานบริการยืมคืน > เงินประกันและค่ามัดจำ " & vbNewLine &
                                                               "แท็ปการหักเงินมัดจำ > แท็ปย่อยการละเว้นค่ามัดจำ " & vbNewLine &
                                                               "สำหรับสาขาห้องสมุด {0} " & vbNewLine &
                                                               "ประเภทสมาชิก {1}",
                                                               CirUtil.GetLocationName(locationid_),
                                                               CirMod.getPatrontypeName(pttypeid_)
                                                               ), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Else
                    ' Only the first row is read; "0" means exempt, and any other value, including
                    ' a null that converts to "", means a deposit applies.
                    If dt.Rows(0).Item("insurestatus").ToString = "0" Then
                        ExceptInsure = True
                    Else
                        ExceptInsure = False
                    End If
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        Return True

    End Function


    Friend Function getItemInsure(ByVal itemid As String) As Double
        ' Loads the item only to get its itemclassID for the material-type case.
        Dim itm As New CirItem(itemid, True)

        Dim dbe As New BelsaVik.Database.DbExecute
        Dim type As String = Parameters.getParam("InsureType")
        'หักค่ามัดจำตามประเภท หรือ ร้อยละ
        'ประเภท "0" ชนิดวัสดุ,"1" อัตราความเสียหาย
        Select Case type
            ' nvl turns a missing class value into 0, and the database result is converted
            ' implicitly to Double.
            Case "0"
                'ชนิดวัสดุ
                Return dbe.GetResult("select nvl(insurevalue,0) from lib_itemclass where itemclassid =:itemclassid",
                                     New Database.SQLParam(":itemclassid", itm.itemclassID)
                                     )

            Case "1"
                'อัตราความเสียหาย
                Dim persen As Double = If(Parameters.getParam("InsurePercent") = "", 0.00, Parameters.getParam("InsurePercent") * 0.01)
                Dim price As Double = dbe.GetResult("select nvl(price,0) from lib_item where itemid =:itemid ",
                                         New Database.SQLParam(":itemid", itemid)
                                         )
                Return (persen * price)
            ' Any other InsureType, including an empty one, gives no deposit.
            Case Else
                Return 0
        End Select

    End Function

End Class
