''' <summary>Every menu node opens its screen without a message or an error.</summary>
Public Class MenuSmoke
    Public Shared ReadOnly Property Nodes As IEnumerable(Of Object())
        Get
            Return {"dashboard", "SetUnitRole", "ResourceRecord", "FastACQDash", "ACQTRANSAC", "ACQRollBack", "SetBudgetPolicy", "SetTypePolicy", "SetProcessPolicy", "suggestion", "selectacq", "waitorder", "receipt", "Node41", "Node42", "Node7", "Node8", "Node10", "transaction", "claim", "budgetreport", "vendorreport", "srlMember", "srlExtend", "srlCancel", "srlClaim", "edb-apvtrial", "edb-trial", "edb-order", "edb-receipt", "edb", "edb-renew",
                "Acquisition.FrmQuotation", "Acquisition.FrmCash", "Acquisition.FrmBookFair", "Acquisition.FrmSuggestionHistory", "Acquisition.FrmMailToUser"}.Select(Function(n) New Object() {n})
        End Get
    End Property

    <Fact>
    Public Sub OpensAll()
        Dim fails As New List(Of String)
        For Each n In Nodes
            Try
                Opens(n(0).ToString)
            Catch ex As Exception
                fails.Add(ex.Message)
            End Try
        Next
        Assert.True(fails.Count = 0, String.Join(vbLf & vbLf, fails))
    End Sub

    Public Sub Opens(node As String)
        Session.SignIn()
        BelsaVik.PublicVar.MainForm.WindowState = FormWindowState.Normal
        BelsaVik.PublicVar.MainForm.Bounds = New Drawing.Rectangle(0, 0, 1360, 760)
        Dim menu As New Global.Acquisition.FrmMenu
        Dim form As Form = Nothing
        Dim shown = Session.Answering("OK", Sub()
                                                Session.Errors.Clear()
                                                If node.StartsWith("Acquisition.") Then
                                                    menu.CallShortcut(node, New String() {})
                                                    form = BelsaVik.PublicVar.MainForm.ActiveMdiChild
                                                Else
                                                    form = Session.OpenFromMenu(menu, node)
                                                End If
                                                Dim until = Date.Now.AddSeconds(2)
                                                Do While Date.Now < until
                                                    Application.DoEvents()
                                                    Threading.Thread.Sleep(20)
                                                Loop
                                            End Sub)
        Assert.True(shown.Count = 0 AndAlso Session.Errors.Count = 0, node & ": " & String.Join(" | ", shown) & String.Join(" | ", Session.Errors.Select(Function(e) e.ToString)))
        Assert.NotNull(form)
        form.Close()
    End Sub
End Class
