''' <summary>
''' The person of an officer account (011 FrmOfficer, through ItfPMember): FrmPTMember without
''' cards. An empty member id adds a new person; OK hands the saved member id back.
''' </summary>
Public Class FrmPTAddMember
    Inherits FrmPTMember
    Implements BelsaVik.ItfPMember

    Public Sub New(ByVal memberid As String)
        MyBase.New(If(memberid = "", BelsaVik.OpenMode.Add, BelsaVik.OpenMode.Edit), memberid)
        withUsers = False
        Name = "FrmPTAddMember"
    End Sub

    Public Overloads Function getForm(ByVal Memberid As String) As Form Implements BelsaVik.ItfPMember.getForm
        Me.memberid = Memberid
        mode = If(Memberid = "", BelsaVik.OpenMode.Add, BelsaVik.OpenMode.Edit)
        Return Me
    End Function

    Private ReadOnly Property officerMemberID As String Implements BelsaVik.ItfPMember.sMemberID
        Get
            Return memberid
        End Get
    End Property
End Class
