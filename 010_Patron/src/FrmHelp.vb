Public Class FrmHelp
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadData()
    End Sub

    Sub LoadData()
        ' Each row's values follow the designer's column order, image first, then description;
        ' calling this again would duplicate the rows.
        dgvSymbol.Rows.Add(My.Resources.Open24, getMessage("เลือกไฟล์"))
        dgvSymbol.Rows.Add(My.Resources.Download24, getMessage("ตัวอย่างไฟล์"))
        dgvSymbol.Rows.Add(My.Resources.Config24, getMessage("ตั้งค่า"))
        dgvSymbol.Rows.Add(My.Resources.Save24, getMessage("บันทึก"))
        dgvSymbol.Rows.Add(My.Resources.Import24, getMessage("นำเข้าข้อมูล"))
        dgvSymbol.Rows.Add(My.Resources.FormClear20, getMessage("เคลียร์ข้อมูล"))
    End Sub
End Class
