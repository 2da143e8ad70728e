''' <summary>
''' Where a product form was opened from, as frmAlmacenREG's miBloqueo reads it: the catalogue
''' (store window of its own) or a project line (store shown as a dialog).
''' </summary>
Public Enum AreaProducto As Integer
    catalogo = 0
    proyecto = 9
End Enum
