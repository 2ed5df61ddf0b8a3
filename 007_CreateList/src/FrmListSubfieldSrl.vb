''' <summary>
''' The subfield dialog for journal index lists: tags of V_SRLJTAGLIST, codes of lib_srljsubfield.
''' </summary>
Public NotInheritable Class FrmListSubfieldSrl
    Inherits FrmListSubfield

    Public Sub New()
        MyBase.New(CInt(CreateListType.Journal_Index).ToString)
    End Sub
End Class
