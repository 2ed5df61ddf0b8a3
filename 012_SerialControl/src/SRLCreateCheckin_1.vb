Imports BelsaVik
Imports BelsaVik.Database
''' <summary>
''' Creates the next cycle of expected issues of a holding on one pattern line: the holding's
''' cycle settings (the last issue Fc.Renew wrote back, the years, claim and binding settings) go
''' to SRLGenerateCheck through FrmPreview, where the librarian sees, may change and saves them.
''' </summary>
Public Class SRLCreateCheckin_1
    Private Const formID As Integer = 140

    ''' <summary>True when the preview was saved and the new issues are in lib_srlcheckin.</summary>
    Public ReadOnly Property Created As Boolean

    Public Sub New(ByVal Hold As String, ByVal linenumber As Integer, ByVal freq As Integer, ByVal mode As SerialMode)
        Dim pattern As String = New SRLFunction().SearchSubfield(Hold, linenumber.ToString)(2)
        Dim frm As New FrmPreview(LoadHold(Hold), mode, pattern, linenumber, freq)
        Created = frm.ShowDialog = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The holding's stored cycle settings: the start issue (enumeration, chronology, expected
    ''' date), the years of a cycle, indexing, claim and binding settings, and the title's language.
    ''' </summary>
    Public Shared Function LoadHold(ByVal hid As String) As HoldStruct
        Dim hd As New HoldStruct With {.HoldID = hid}
        Dim dt As DataTable = New DbExecute().GetRows("select h.*, b.lang from lib_srlmarcholding h left join lib_bibinfo b on b.bibid=h.bibid where h.holdingid=:HoldID", New SQLParam(":HoldID", hid))
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return hd
        With dt.Rows(0)
            hd.En1 = .Item("enumlev1").ToString : hd.En2 = .Item("enumlev2").ToString : hd.En3 = .Item("enumlev3").ToString
            hd.En4 = .Item("enumlev4").ToString : hd.En5 = .Item("enumlev5").ToString : hd.En6 = .Item("enumlev6").ToString
            hd.Ch1 = .Item("chrolev1").ToString : hd.Ch2 = .Item("chrolev2").ToString : hd.Ch3 = .Item("chrolev3").ToString : hd.Ch4 = .Item("chrolev4").ToString
            hd.Type1 = .Item("enum1datatype").ToString : hd.Type2 = .Item("enum2datatype").ToString : hd.Type3 = .Item("enum3datatype").ToString
            hd.Type4 = .Item("enum4datatype").ToString : hd.Type5 = .Item("enum5datatype").ToString : hd.Type6 = .Item("enum6datatype").ToString
            hd.ExpDate = .Item("expectdate").ToString
            hd.StartPur = .Item("startpur").ToString
            hd.NumofYear = .Item("numofyear").ToString
            hd.IdxSts = .Item("indexingflag").ToString
            hd.ClaimIntervel = .Item("claimintervel").ToString
            hd.ReclaimIntervel = .Item("reclaimintervel").ToString
            hd.MaximumClaim = .Item("maximumclaim").ToString
            hd.UnitBind = .Item("unitofbind").ToString
            hd.Binddelay = .Item("binddelay").ToString
            hd.EditManualFlag = .Item("editmanualflag").ToString
            hd.Lang = .Item("lang").ToString
        End With
        Return hd
    End Function
End Class
