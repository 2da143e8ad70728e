Namespace Difusores
''' <summary>
''' Common base of the per-family diffuser objects (objDsc, objDSX...).
''' </summary>
Public Class objDifusorBase
End Class

''' <summary>
''' One calculated diffuser model, filled column by column from a dtModelos row by
''' clsBaseDif.RowToObject. The types follow the columns of clsBaseDif.CreaTipos.
''' </summary>
Public Class objDifusor
    Inherits objDifusorBase
    ''' <summary>
    ''' The members are plain auto-implemented properties with no checks, so each holds exactly what
    ''' RowToObject assigns from the matching column.
    ''' </summary>
    Public Property TIPO As String
    ''' <summary>
    ''' NW, H, B and L are Integer, so a fractional value assigned from a row is rounded by Visual
    ''' Basic's implicit conversion, with ties going to the even number: 2.5 becomes 2.
    ''' </summary>
    Public Property NW As Integer
    Public Property H As Integer
    Public Property B As Integer
    Public Property L As Integer
    Public Property SEPARA As Double
    ''' <summary>
    ''' CAUDAL and AIRE are held as text, so any test on them is a string comparison rather than a
    ''' numeric one.
    ''' </summary>
    Public Property CAUDAL As String
    Public Property AIRE As String
    Public Property VK As Double
    Public Property COMPUERTA As String
    Public Property MONTAJE As String
    Public Property TEMPERATURA As String
    Public Property LAMAS As String
    Public Property TECHO As String
    Public Property CARAS As Integer
    Public Property RANURAS As Integer
    Public Property SAK As String
    Public Property S As String
    Public Property OPCIONES As String
    Public Property ACCESORIO As String
    Public Property FILTRO As String
    Public Property DV As String
    Public Property DS As Integer
    Public Property RS As String
    Public Property SS As String
    Public Property GD As String
    ''' <summary>
    ''' The Integer values VZUpu, VZU, LWA and APT sit beside the Double values VZUx, LWAx and APTx,
    ''' which keep the decimals the Integer ones would lose.
    ''' </summary>
    Public Property VZUpu As Integer
    Public Property VZU As Integer
    Public Property LWA As Integer
    Public Property APT As Integer
    Public Property VZUx As Double
    Public Property LWAx As Double
    Public Property APTx As Double
    Public Property X As Double
    Public Property Y As Double
    Public Property VMAX As Double
    Public Property VMIT As Double
    Public Property VMAXS As Double
    Public Property VMAXM As Double
    Public Property ATOH As Double
    Public Property ATOK As Double
    Public Property XKR As Double
    Public Property YH As Double
    Public Property I As Double
    Public Property TV As Double
    Public Property EH As Double
    Public Property Xa As Double
    ''' <summary>
    ''' The eight band properties are Integer and line up one-to-one with the F63 to F8000 members
    ''' of LwDTO, lowest band first.
    ''' </summary>
    Public Property F63str As Integer
    Public Property F125str As Integer
    Public Property F250str As Integer
    Public Property F500str As Integer
    Public Property F1000str As Integer
    Public Property F2000str As Integer
    Public Property F4000str As Integer
    Public Property F8000str As Integer
    Public Property FK_CODIGO As String
    Public Property FK_TEXTO As String
    Public Property FK_APT As Integer
    Public Property PRECIO As Double
    Public Property PG As String
    Public Property DLLVERSION As String
    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property DC_TEXTO As String
    Public Property SK_CODIGO As String
    Public Property SK_TEXTO As String
    Public Property AK_CODIGO As String
    Public Property AK_TEXTO As String
End Class

''' <summary>
''' Octave-band offsets (dB) of one size, added to LWA. Id is the size as text, the form in which
''' clsTVO looks it up.
''' </summary>
Public Class LwDTO
    ''' <summary>
    ''' Because Id is text, a size matches only when the characters are identical: "400" and "0400"
    ''' are different keys.
    ''' </summary>
    Public Property Id As String
    ''' <summary>
    ''' The offsets are whole decibels: with LWA 35 and F125 = -3, the F125 band comes to 32.
    ''' </summary>
    Public Property F63 As Integer
    Public Property F125 As Integer
    Public Property F250 As Integer
    Public Property F500 As Integer
    Public Property F1000 As Integer
    Public Property F2000 As Integer
    Public Property F4000 As Integer
    Public Property F8000 As Integer
End Class
End Namespace
