' Declares a holdings MARC editor form opened from bib and holding IDs, a holding ID, a Record or
' raw MARC bytes, each with a SerialMode. Its properties report the dialog result, whether the
' record was saved and the MARC text.
Imports BelsaVik.MARC4VB.MARC
Public Interface itfMarcHoldEditor
    Function getForm(ByVal bibID As String, ByVal holdingID As String, ByVal m As SerialMode) As System.Windows.Forms.Form
    Function getForm(ByVal holdingID As String, ByVal m As SerialMode) As System.Windows.Forms.Form
    Function getForm(ByVal record As Record, ByVal m As SerialMode) As System.Windows.Forms.Form
    Function getForm(ByVal marc As Byte(), ByVal m As SerialMode) As System.Windows.Forms.Form
    ReadOnly Property HoldDialogResult() As System.Windows.Forms.DialogResult
    ReadOnly Property GetSave() As Boolean
    ReadOnly Property getMarc() As String
End Interface
