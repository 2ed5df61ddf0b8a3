' Encodes the given string as a Code128 barcode image, black bars on white, sized by the width and
' height values in PtMod.
Imports BarcodeLib.Barcode
Module BarcodeGenerator
#Region "Declaration"
    Dim pBarcode As BarcodeLib.Barcode.Linear
#End Region
    Public Function GenCodeByNumber(ByVal BARCODE As String) As System.Drawing.Image
        pBarcode = New Linear
        ' CInt rounds fractional width and height values to whole numbers.
        GenCodeByNumber = pBarcode.Encode(BarcodeLib.Barcode.Type.Code128, BARCODE, System.Drawing.Color.Black, _
            System.Drawing.Color.White, CInt(PtMod.intNumWidth.Value), CInt(PtMod.intNumHeight.Value))
    End Function
End Module
