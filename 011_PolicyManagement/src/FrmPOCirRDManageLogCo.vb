''' <summary>
''' A dialog that adds or edits one logistics company record (name and tracking link) and hands the
''' saved values back to its caller. The caller sets PCRMLFlag (1 adds, 2 edits) and, for edits,
''' LOGISTICCOMPID before showing it. Pressing OK checks for a duplicate, writes through cirfunc,
''' then refills ht, which the caller can read after the dialog closes.
''' </summary>
Public Class FrmPOCirRDManageLogCo

#Region "Initial Data"

    Private _PCRMLFlag As Integer
    Public Property PCRMLFlag() As Integer
        Get
            Return _PCRMLFlag
        End Get
        Set(ByVal value As Integer)
            _PCRMLFlag = value
        End Set
    End Property
    Private _LOGISTICCOMPID As String
    Public Property LOGISTICCOMPID() As String
        Get
            Return _LOGISTICCOMPID
        End Get
        Set(ByVal value As String)
            _LOGISTICCOMPID = value
        End Set
    End Property
    Private _ht As New Hashtable
    Public Property ht() As Hashtable
        Get
            Return _ht
        End Get
        Set(ByVal value As Hashtable)
            _ht = value
        End Set
    End Property

#End Region

#Region "Event"

    Private Sub btLogCoOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLogCoOK.Click
        Try
            ' Any result other than "0" counts as a duplicate; nothing is written and the form
            ' stays open.
            If cirfunc.GetDupNDDLOGISTICCOMP(Me.tbxLogCOName.Text, LOGISTICCOMPID) <> "0" Then
                MessageBox.Show(getMessage("กรุณาตรวจสอบ {0} อีกครั้ง", Me.tbxLogCOName.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.tbxLogCOName.Focus()
                Exit Sub
            End If

            If PCRMLFlag = 1 Then
                Dim LOGISTICCOMPID = cirfunc.GetMaxNDDLOGISTICCOMP
                If (LOGISTICCOMPID = "") Then
                    LOGISTICCOMPID = "0"
                End If
                ' The new ID is the current maximum plus one, e.g. "7" becomes 8; an empty maximum
                ' gives 1.
                LOGISTICCOMPID = CInt(LOGISTICCOMPID) + 1
                Me.LOGISTICCOMPID = LOGISTICCOMPID
                If cirfunc.InsertNDDLOGISTICCOMP(LOGISTICCOMPID, Me.tbxLogCOName.Text, tbxLogCOLink.Text) = True Then
                    ' Setting DialogResult closes the dialog only on a successful write; a False
                    ' result leaves it open.
                    DialogResult = DialogResult.OK
                End If
            ElseIf PCRMLFlag = 2 Then
                If cirfunc.UpdateNDDLOGISTICCOMP(LOGISTICCOMPID, Me.tbxLogCOName.Text, tbxLogCOLink.Text) = True Then
                    DialogResult = DialogResult.OK
                End If
            End If

            ' This runs whether or not the write succeeded.
            GetReqTypeData()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", 3, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btLogCoCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLogCoCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

#End Region

#Region "Method"

    Private Sub GetReqTypeData()
        ' Clear comes first because Hashtable.Add throws on a key that already exists.
        ht.Clear()
        ht.Add("LOGISTICCOMPID", LOGISTICCOMPID)
        ht.Add("LOGISTICCOMPNAME", tbxLogCOName.Text)
        ht.Add("TRACKINGLINK", tbxLogCOLink.Text)
    End Sub

#End Region

End Class
