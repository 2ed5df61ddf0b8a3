' Shows an MCheckin control, built from the given hold ID, filling Panel1 of this form.
Imports Oracle.ManagedDataAccess.Client
Public Class FrmQuickcheckin
    Dim StrSQL As String
    Dim Conn As OracleConnection = New OracleConnection
    Dim Comm As OracleCommand
    Dim DR As OracleDataReader
    Sub New(HoldID As String)
        InitializeComponent()
        Dim C As MCheckin
        C = New MCheckin(HoldID, "", False)
        Panel1.Controls.Add(C)
        C.Dock = DockStyle.Fill
    End Sub

End Class
