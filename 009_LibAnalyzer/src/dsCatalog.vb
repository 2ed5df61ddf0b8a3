''' <summary>
''' The MARC dictionary and record table this library checks against: BelsaVik's bibliographic
''' dictionary, which Cataloging fills (FrmMarcEditor.setMARCData), under this library's names.
''' </summary>
Public Class dsCatalog
    Inherits BelsaVik.dsCatalog
End Class

''' <summary>
''' Holdings records, read into the same MARC record table.
''' </summary>
Public Class dsSerial
    Inherits BelsaVik.dsCatalog
End Class
