''' <summary>
''' Holds state shared across the whole process, which the rest of the program reads. It has one web
''' service client, a site flag and the user ID, each fixed when the module is first touched. It
''' also has a long run of Public Integer fields, numbered 1 to 214 with no gaps or repeats, and two
''' small enums. All field initializers run together the first time any member of GlobalVar is used.
''' So the client construction, the parameter read and the user lookup happen in that one step, in
''' declaration order.
''' </summary>
Module GlobalVar

    ''' <summary>
    ''' A single client instance is shared by every caller in the process. If its constructor
    ''' throws, module initialization fails, and every later access to any GlobalVar member throws a
    ''' TypeInitializationException, not just access to this field.
    ''' </summary>
    Public walaiDORLAVEX As walaiclm3service.ServiceSoapClient = New walaiclm3service.ServiceSoapClient

    ''' <summary>
    ''' This is read once during module initialization. A change to the isParallelSite parameter
    ''' while the process runs is not picked up here until the process restarts.
    ''' </summary>
    Public isParallelSite As Boolean = BelsaVik.Parameters.getParamBool("isParallelSite")

    ''' <summary>
    ''' This holds the user ID as it was when this module was first used. A later change to
    ''' BelsaVik.Member.Users.UserID, such as a different login in the same process, is not seen here.
    ''' </summary>
    Public _OFFICERID As String = BelsaVik.Member.Users.UserID


    ''' <summary>
    ''' The numbering runs without gaps from 1 here to 214 at the end of the list. A new entry
    ''' should take 215 so that every value stays distinct.
    ''' </summary>
    Public _FrmDash As Integer = 1
    Public _FrmMenu As Integer = 2
    Public _FrmTest As Integer = 3


    ''' <summary>
    ''' The count continues from the block above instead of restarting. An ID alone therefore
    ''' identifies its name across all groups: 4 is _AcqClass and nothing else.
    ''' </summary>
    Public _AcqClass As Integer = 4
    Public _AcqDocumentClass As Integer = 5
    Public _AcqMgnItem As Integer = 6
    Public _AcqResourceType As Integer = 7
    Public _AcqSerialClass As Integer = 8
    Public _AcqSQL As Integer = 9
    Public _AcqSuggestionClass As Integer = 10
    Public _MXMLParser As Integer = 11

    Public _DlgRegister As Integer = 12
    Public _FrmAcqSerialSelect As Integer = 13
    Public _FrmAcqSrlCancel As Integer = 14
    Public _FrmAcqSrlClaim As Integer = 15
    Public _FrmAcqSrlExtend As Integer = 16
    Public _FrmAddSrlItem As Integer = 17

    Public _UcCancelExtendHistory As Integer = 18
    Public _UcCancelHistory As Integer = 19
    Public _UcClaim As Integer = 20
    Public _UcExtend As Integer = 21
    Public _UcManageExtend As Integer = 22
    Public _UcManageExtendHistory As Integer = 23
    Public _UcManageMember As Integer = 24
    Public _UcManageMemberHistory As Integer = 25
    Public _UcManageRegister As Integer = 26
    Public _UcRegister As Integer = 27
    Public _UCSerial As Integer = 28
    Public _UcWaitExtend As Integer = 29

    ''' <summary>
    ''' Groups in this list are separated only by blank lines and carry no marker of their own. The
    ''' group of an ID can be recovered only from its range, for example 30 to 33 here and 34 to 37
    ''' just below.
    ''' </summary>
    Public _DlgChangeBudget As Integer = 30
    Public _FrmApprove As Integer = 31
    Public _FrmCreateAPVDoc As Integer = 32
    Public _FrmWaitOrder As Integer = 33

    Public _UcApproveDoc As Integer = 34
    Public _UcApproveDocHistory As Integer = 35
    Public _UcCreateAPVResource As Integer = 36
    Public _UcWaitOrderResource As Integer = 37

    Public _FrmBookFair As Integer = 38
    Public _FrmBookFairPreview As Integer = 39

    ''' <summary>
    ''' _DlgSelectBudget and _DlgSelectBudget2 are separate entries, 40 and 41. Code that compares
    ''' against one of them will not match the other.
    ''' </summary>
    Public _DlgSelectBudget As Integer = 40
    Public _DlgSelectBudget2 As Integer = 41
    Public _FrmBudgetHistory As Integer = 42

    Public _FrmAddCashNo As Integer = 43
    Public _FrmCash As Integer = 44
    Public _FrmClearCash As Integer = 45
    Public _FrmCreateCashBorrowing As Integer = 46
    Public _FrmCreateCashRequistion As Integer = 47

    Public _UcBorrowing As Integer = 48
    Public _UcBorrowingClear As Integer = 49
    Public _UcBorrowingHistory As Integer = 50
    Public _UcCashResources As Integer = 51
    Public _UcRequistion As Integer = 52
    Public _UcRequistionHistory As Integer = 53

    Public _DlgClaimStatus As Integer = 54
    Public _FrmClaim As Integer = 55
    Public _FrmCreateClaimDoc As Integer = 56

    Public _UcClaimHistory As Integer = 57
    Public _UcResourceClaim As Integer = 58

    Public _DlgAddCompliment As Integer = 59
    Public _DlgComplimentResponse As Integer = 60
    Public _FrmCompliment As Integer = 61
    Public _FrmCreateComplimentDoc As Integer = 62
    Public _FrmCreateThanksDoc As Integer = 63
    Public _FrmSendDoc As Integer = 64
    Public _FrmThanks As Integer = 65

    Public _UcCMPBook As Integer = 66
    Public _UcCMPMap As Integer = 67
    Public _UcCMPMedia As Integer = 68
    Public _UcCMPSerial As Integer = 69
    ''' <summary>
    ''' Blank-line spacing varies between blocks, but the values do not skip. 97 above is followed
    ''' directly by 98 here.
    ''' </summary>
    Public _UcComplimentDocument As Integer = 70
    Public _UcComplimentForTHKDocument As Integer = 71
    Public _UcComplimentHistory As Integer = 72
    Public _UcComplimentReceipt As Integer = 73
    Public _UcComplimentResource As Integer = 74
    Public _UcThanksDocument As Integer = 75
    Public _UcThanksResource As Integer = 76

    Public _FrmPrintDialog As Integer = 77
    Public _FrmShowDocument As Integer = 78
    Public _FrmShowEmail As Integer = 79

    Public _DlgAddEDB As Integer = 80
    Public _DlgAddEDBSuggestion As Integer = 81
    Public _FrmEDBApprove As Integer = 82
    Public _FrmEDBReceipt As Integer = 83
    Public _FrmEDBUse As Integer = 84

    Public _UcEDB As Integer = 85
    Public _UcEDBReceipt As Integer = 86
    Public _UcEDBReceiptHistory As Integer = 87
    Public _UcEDBSuggest As Integer = 88
    Public _UcEDBSuggestion As Integer = 89
    Public _UcEDBSuggestionFromWeb As Integer = 90

    Public _FrmCreateEDBApvDoc As Integer = 91
    Public _FrmEDBOrder As Integer = 92
    Public _UcEDBApvOrderDoc As Integer = 93
    Public _UcEDBEstimate As Integer = 94
    Public _UcEDBOrderDoc As Integer = 95
    Public _UcEDBOrderDocHistory As Integer = 96
    Public _UcEDBWaitOrder As Integer = 97


    Public _DlgAddPickandChoose As Integer = 98
    Public _DlgCreatePickandChoose As Integer = 99
    Public _UcPickandChoose As Integer = 100


    Public _FrmAddRenewalDocNo As Integer = 101
    Public _FrmEDBRenewal As Integer = 102
    Public _UcEDBRenewalAPV As Integer = 103
    Public _UcEDBRenewalAPVHistory As Integer = 104
    Public _UcEDBUse As Integer = 105
    Public _UcEDBVendorRenewalDoc As Integer = 106

    Public _FrmAddTrialDocNo As Integer = 107
    Public _FrmContactVendorForTrial As Integer = 108
    Public _FrmEDBApvTrial As Integer = 109
    Public _FrmEDBTrial As Integer = 110
    Public _UcEDBApvTrialDoc As Integer = 111
    Public _UcEDBApvTrialDocHistory As Integer = 112
    Public _UcEDBTrial As Integer = 113
    Public _UcEDBTrialEstimate As Integer = 114
    Public _UcEDBVendorTrialDoc As Integer = 115

    Public _FrmExportItem As Integer = 116
    Public _FrmCreateBibForUser As Integer = 117
    Public _FrmCreateDocForUser As Integer = 118
    Public _FrmMailToUser As Integer = 119

    Public _UcBibSearch As Integer = 120
    Public _UcReportDocHistory As Integer = 121
    Public _UcResourceSearch As Integer = 122

    ''' <summary>
    ''' This import block takes 123 to 127, straight after the search block ending at 122.
    ''' Reordering lines here would not change any value, since each number is written out
    ''' explicitly.
    ''' </summary>
    Public _FrmImportBookFair As Integer = 123
    Public _FrmImportItem As Integer = 124
    Public _FrmImportOrder As Integer = 125
    Public _FrmImportPreview As Integer = 126
    Public _FrmImportVendor As Integer = 127

    Public _FrmPreview As Integer = 128
    Public _FrmSelectFileType As Integer = 129

    Public _DlgCancelPODoc As Integer = 130
    Public _DlgOrderType As Integer = 131
    Public _FrmPO As Integer = 132
    Public _UcPOCreateDoc As Integer = 133
    Public _UcPODocForPrint As Integer = 134
    Public _UcPOResource As Integer = 135


    Public _FrmContactVendor As Integer = 136
    Public _FrmExpireQuotation As Integer = 137
    Public _FrmQuotation As Integer = 138
    Public _FrmQuotationResponse As Integer = 139
    Public _FrmResponseEdit As Integer = 140
    Public _UcCompare As Integer = 141
    Public _UcCompareResource As Integer = 142
    Public _UcNOTCompareResource As Integer = 143
    Public _UcQuotationHistory As Integer = 144
    Public _UcQuotationResource As Integer = 145
    Public _UcQuotationResponse As Integer = 146

    Public _DlgAddOtherReceipt As Integer = 147
    Public _DlgAddReceipt As Integer = 148
    Public _DlgBudgetDetailForCut As Integer = 149
    Public _DlgPOAcqAddExamin As Integer = 150
    Public _DlgRecalculate As Integer = 151
    Public _DlgSelectExaminTeam As Integer = 152
    Public _FrmReceipt As Integer = 153
    Public _UcNoReceiptOrder As Integer = 154
    Public _UcReceiptOrder As Integer = 155
    Public _UcReceiptOrderHistory As Integer = 156
    Public _UcReceiptOther As Integer = 157

    Public _FrmBudgetDoc As Integer = 158
    Public _FrmBudgetReport As Integer = 159
    Public _FrmOrderStatistic As Integer = 160
    Public _UcBorrowingBudget As Integer = 161
    Public _UcBudgetStatistic As Integer = 162
    Public _UcExamineStatistic As Integer = 163
    Public _UcSummaryBudget As Integer = 164
    Public _UcSummaryUseBudget As Integer = 165
    Public _UcTransferBudget As Integer = 166
    Public _UcVendorStatistic As Integer = 167


    Public _DlgAddSuggestion As Integer = 168
    Public _DlgCurrency As Integer = 169
    Public _DlgMerge As Integer = 170
    Public _DlgMsgDuplicate As Integer = 171
    Public _DlgNotAcq As Integer = 172
    Public _DlgRepeat As Integer = 173
    Public _DlgRepeatForWeb As Integer = 174
    Public _DlgRepeatView As Integer = 175
    Public _FrmAllMattype As Integer = 176
    Public _FrmAllResources As Integer = 177
    Public _FrmCheckRepeat As Integer = 178
    Public _FrmCheckRepeatFromWeb As Integer = 179
    Public _FrmSelectAcq As Integer = 180
    Public _FrmSelectVendor As Integer = 181
    Public _FrmShowHistory As Integer = 182
    Public _FrmSuggestion As Integer = 183
    Public _FrmSuggestionHistory As Integer = 184
    Public _UcBook As Integer = 185
    Public _UcComputerFile As Integer = 186
    Public _UcMap As Integer = 187
    Public _ucMattypeBook As Integer = 188
    Public _ucMattypeComputerFile As Integer = 189
    Public _ucMattypeMap As Integer = 190
    Public _ucMattypeMixed As Integer = 191
    Public _ucMattypeMusic As Integer = 192
    Public _ucMattypeVisual As Integer = 193
    Public _UcNoSuggestion As Integer = 194
    Public _UcResourceHistory As Integer = 195
    Public _UcResourceNoACQ As Integer = 196
    Public _UcResourceNoComplete As Integer = 197
    Public _UcWebSuggestion As Integer = 198
    ''' <summary>
    ''' Values follow position in the list, not subject. 199 here sits between the suggestion group
    ''' and the vendor group that starts at 200.
    ''' </summary>
    Public _DlgUsernamePassword As Integer = 199

    Public _FrmAddVendor As Integer = 200
    Public _FrmManageVendor As Integer = 201

    ''' <summary>
    ''' _FrmEDBRepeat gets 202, far from the other EDB names at 80 to 115. Each new entry took the
    ''' next number in the sequence rather than a slot in its group's range.
    ''' </summary>
    Public _FrmEDBRepeat As Integer = 202

    Public _DlgSubscription As Integer = 203
    Public _DlgAddAcqHistory As Integer = 204

    ''' <summary>
    ''' This final block, 205 to 214, ends the sequence. 214 is the highest ID in use.
    ''' </summary>
    Public _UcBookFairResource As Integer = 205
    Public _UcBookFair As Integer = 206
    Public _DlgAddBookFair As Integer = 207
    Public _UcOrderBookFair As Integer = 208
    Public _FrmCompareBookfair As Integer = 209
    Public _UcOrderBookFairHistory As Integer = 210
    Public _FrmContactBookshop As Integer = 211
    Public _UcBookFairResourceGroup As Integer = 212
    Public _UcBookfairReceipt As Integer = 213
    Public _UcBookfairReceiptHistory As Integer = 214

    ''' <summary>
    ''' An EditMode variable that is never assigned holds 0, which is New, so code that reads one
    ''' before setting it treats the record as new. New is bracketed because it is a Visual Basic
    ''' keyword.
    ''' </summary>
    Public Enum EditMode
        [New] = 0
        Edit = 1
        View = 2
    End Enum

    ''' <summary>
    ''' The e-database status a document moves its databases to (lib_acqedb.edbstatus), as the
    ''' approval screen reads them: 220 waits for the renewal's approval.
    ''' </summary>
    Public Enum docType
        ''' <summary>
        ''' The enum is Integer-backed and has this single member. Converting any other status
        ''' number to docType still succeeds but equals no named value, so only 220 compares equal
        ''' to RENEWAL.
        ''' </summary>
        RENEWAL = 220
    End Enum

End Module
