<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UscMarcEditorMenu
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 設計工具機的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tspRightMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tspMainMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tlpOther As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnGrid As BelsaVik.SplitButton
    Friend WithEvents btnFont As BelsaVik.SplitButton
    Friend WithEvents btnBkColor As BelsaVik.SplitButton
    Friend WithEvents tlpMenu7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnHistory As BelsaVik.SplitButton
    Friend WithEvents btnHelp As BelsaVik.SplitButton
    Friend WithEvents tlpMenu2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnTemplate As BelsaVik.SplitButton
    Friend WithEvents btnRemTag As BelsaVik.SplitButton
    Friend WithEvents btnUpLink As BelsaVik.SplitButton
    Friend WithEvents btnSymbol As BelsaVik.SplitButton
    Friend WithEvents btnRepTag As BelsaVik.SplitButton
    Friend WithEvents tlpMenu1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnDelete As BelsaVik.SplitButton
    Friend WithEvents btnNewBib As BelsaVik.SplitButton
    Friend WithEvents btnSaveMarc As BelsaVik.SplitButton
    Friend WithEvents btnSave As BelsaVik.SplitButton
    Friend WithEvents tlpMenu6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnUCDown As BelsaVik.SplitButton
    Friend WithEvents btnUCUp As BelsaVik.SplitButton
    Friend WithEvents tlpMenu5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnView As BelsaVik.SplitButton
    Friend WithEvents btnPrint As BelsaVik.SplitButton
    Friend WithEvents btnPreview As BelsaVik.SplitButton
    Friend WithEvents tlpMenu4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnHolding As BelsaVik.SplitButton
    Friend WithEvents btnItem As BelsaVik.SplitButton
    Friend WithEvents tlpMenu3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnNonMARC As BelsaVik.SplitButton
    Friend WithEvents btnSetting As BelsaVik.SplitButton
    Friend WithEvents btnCopy As BelsaVik.SplitButton
    Friend WithEvents btnPaste As BelsaVik.SplitButton
    Friend WithEvents btnOpenFile As BelsaVik.SplitButton
    Friend WithEvents btnDraft As BelsaVik.SplitButton
    Friend WithEvents tlpMenu8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSort As BelsaVik.SplitButton
    Friend WithEvents btnMoveUp As BelsaVik.SplitButton
    Friend WithEvents btnMoveDown As BelsaVik.SplitButton
    Friend WithEvents cmsView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmiCardView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiDCView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiRDAView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsTemplate As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsExport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmiMarc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiXml As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiMods As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiDtd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsOpenFile As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmiOpenMarc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiOpenDc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmiOpenMedia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddTag As BelsaVik.SplitButton
    Friend WithEvents imlTemplate As System.Windows.Forms.ImageList
    Friend WithEvents UscBookCover1 As Cataloging.BookCover.UscBookCover

    Private _Templates As System.Data.DataTable
End Class
