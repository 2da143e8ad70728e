' Carries one large flat record as mutable properties, each of which only returns or overwrites
' its own private field, with no validation, conversion or computed value. Besides descriptive
' strings and whole-number sizes, it holds six parallel groups of eight Int32 values named F63
' through F8000: one unsuffixed group and groups suffixed RI, str, RC1, PO and POa. The RI, str,
' RC1 and PO groups each have two companion totals, and RI also has PoRI. The unsuffixed group has
' LWA, VZU and DBA nearby, and POa has none. Because no member reads another, fields can be filled
' in any order, and the code that fills the record must keep each group consistent with its
' totals.
Namespace DTOs
Public Class MAKSDto
    ''' <summary>
    ''' Strings here start as Nothing rather than as empty text, so readers of TIPO, AERO, PG,
    ''' ORIGEN and the text fields near the end must allow for Nothing on a partly filled record.
    ''' </summary>
    Private _TIPO As String
    ''' <summary>
    ''' TAMCELDA, BASE, NUMCELDAS, ESPACIO, ALTURA and LONGITUD are Int32, so they hold whole
    ''' numbers only and start at 0. None is tied to another, so, for example, NUMCELDAS is not
    ''' derived from the others.
    ''' </summary>
    Private _TAMCELDA As Int32
    Private _BASE As Int32
    Private _NUMCELDAS As Int32
    Private _ESPACIO As Int32
    Private _ALTURA As Int32
    Private _LONGITUD As Int32
    Private _AERO As String
    ''' <summary>
    ''' APT and LWA are independent Int32 values, and LWA is not recomputed from F63 to F8000 when a
    ''' band changes.
    ''' </summary>
    Private _APT As Int32
    Private _LWA As Int32
    ''' <summary>
    ''' VC and VS are Double, so unlike the Int32 members they keep fractions: a VC of 2.5 reads
    ''' back as 2.5, while the same value in an Int32 member would first need a conversion by the
    ''' caller.
    ''' </summary>
    Private _VC As Double
    Private _VS As Double
    ''' <summary>
    ''' This is the unsuffixed group of eight band values, declared in ascending order of the number
    ''' in the name, from 63 to 8000; the same eight names repeat with each suffix below.
    ''' </summary>
    Private _F63 As Int32
    Private _F125 As Int32
    Private _F250 As Int32
    Private _F500 As Int32
    Private _F1000 As Int32
    Private _F2000 As Int32
    Private _F4000 As Int32
    Private _F8000 As Int32
    ''' <summary>
    ''' VZU, DBA and PESO sit between the unsuffixed group and the price, and DBA is stored as
    ''' given, not summed from F63 to F8000.
    ''' </summary>
    Private _VZU As Int32
    Private _DBA As Int32
    Private _PESO As Int32
    ''' <summary>
    ''' PRECIO is a binary Double, so decimal amounts are approximate: 0.1 plus 0.2 gives
    ''' 0.30000000000000004, which matters if prices are summed and then compared for equality.
    ''' </summary>
    Private _PRECIO As Double
    Private _PG As String
    Private _ORIGEN As String
    ''' <summary>
    ''' The RI group has eight band values followed by three extras, DbRI, DbaRI and PoRI, more than
    ''' any other group carries.
    ''' </summary>
    Private _F63RI As Int32
    Private _F125RI As Int32
    Private _F250RI As Int32
    Private _F500RI As Int32
    Private _F1000RI As Int32
    Private _F2000RI As Int32
    Private _F4000RI As Int32
    Private _F8000RI As Int32
    Private _DbRI As Int32
    Private _DbaRI As Int32
    Private _PoRI As Int32
    ''' <summary>
    ''' The str group is Int32 like the other groups and has two totals, DBstr and DBAstr.
    ''' </summary>
    Private _F63str As Int32
    Private _F125str As Int32
    Private _F250str As Int32
    Private _F500str As Int32
    Private _F1000str As Int32
    Private _F2000str As Int32
    Private _F4000str As Int32
    Private _F8000str As Int32
    Private _DBstr As Int32
    Private _DBAstr As Int32
    ''' <summary>
    ''' The RC1 group has the totals DBrc1 and DBArc1; apart from the suffix, it mirrors the str
    ''' group field for field.
    ''' </summary>
    Private _F63RC1 As Int32
    Private _F125RC1 As Int32
    Private _F250RC1 As Int32
    Private _F500RC1 As Int32
    Private _F1000RC1 As Int32
    Private _F2000RC1 As Int32
    Private _F4000RC1 As Int32
    Private _F8000RC1 As Int32
    Private _DBrc1 As Int32
    Private _DBArc1 As Int32
    ''' <summary>
    ''' The PO group has the totals DBpo and DBApo; PoRI above belongs to the RI group, not to this
    ''' one.
    ''' </summary>
    Private _F63PO As Int32
    Private _F125PO As Int32
    Private _F250PO As Int32
    Private _F500PO As Int32
    Private _F1000PO As Int32
    Private _F2000PO As Int32
    Private _F4000PO As Int32
    Private _F8000PO As Int32
    Private _DBpo As Int32
    Private _DBApo As Int32
    ''' <summary>
    ''' The POa group has the same eight band values but no DB or DBA total, so code that expects a
    ''' total for every group has none to read here.
    ''' </summary>
    Private _F63POa As Int32
    Private _F125POa As Int32
    Private _F250POa As Int32
    Private _F500POa As Int32
    Private _F1000POa As Int32
    Private _F2000POa As Int32
    Private _F4000POa As Int32
    Private _F8000POa As Int32
    Private _MATERIAL As String
    Private _PERFIL As String
    Private _CODIGO As String
    Private _TEXTO As String
    Private _DC_TEXTO As String
    Private _DLLVERSION As String

    ''' <summary>
    ''' Every property below follows one pattern: Get returns the backing field and Set overwrites
    ''' it without checks, so the last assignment wins and a member that was never set returns its
    ''' field's default.
    ''' </summary>
    Public Property TIPO() As String
        Get
            Return _TIPO
        End Get
        Set(ByVal value As String)
            _TIPO = value
        End Set
    End Property

    Public Property TAMCELDA() As Int32
        Get
            Return _TAMCELDA
        End Get
        Set(ByVal value As Int32)
            _TAMCELDA = value
        End Set
    End Property

    Public Property BASE() As Int32
        Get
            Return _BASE
        End Get
        Set(ByVal value As Int32)
            _BASE = value
        End Set
    End Property

    Public Property NUMCELDAS() As Int32
        Get
            Return _NUMCELDAS
        End Get
        Set(ByVal value As Int32)
            _NUMCELDAS = value
        End Set
    End Property

    Public Property ESPACIO() As Int32
        Get
            Return _ESPACIO
        End Get
        Set(ByVal value As Int32)
            _ESPACIO = value
        End Set
    End Property

    Public Property ALTURA() As Int32
        Get
            Return _ALTURA
        End Get
        Set(ByVal value As Int32)
            _ALTURA = value
        End Set
    End Property

    Public Property LONGITUD() As Int32
        Get
            Return _LONGITUD
        End Get
        Set(ByVal value As Int32)
            _LONGITUD = value
        End Set
    End Property

    Public Property AERO() As String
        Get
            Return _AERO
        End Get
        Set(ByVal value As String)
            _AERO = value
        End Set
    End Property

    Public Property APT() As Int32
        Get
            Return _APT
        End Get
        Set(ByVal value As Int32)
            _APT = value
        End Set
    End Property

    ''' <summary>
    ''' Setting LWA does not touch any band value, and setting a band does not change LWA.
    ''' </summary>
    Public Property LWA() As Int32
        Get
            Return _LWA
        End Get
        Set(ByVal value As Int32)
            _LWA = value
        End Set
    End Property

    Public Property VC() As Double
        Get
            Return _VC
        End Get
        Set(ByVal value As Double)
            _VC = value
        End Set
    End Property

    ''' <summary>
    ''' VS accepts any Double, including negative values, NaN or infinity, because the setter does
    ''' no range check.
    ''' </summary>
    Public Property VS() As Double
        Get
            Return _VS
        End Get
        Set(ByVal value As Double)
            _VS = value
        End Set
    End Property

    ''' <summary>
    ''' These eight properties share their names with the ones in LwaDTO, but nothing in this class
    ''' copies values between the two.
    ''' </summary>
    Public Property F63() As Int32
        Get
            Return _F63
        End Get
        Set(ByVal value As Int32)
            _F63 = value
        End Set
    End Property

    Public Property F125() As Int32
        Get
            Return _F125
        End Get
        Set(ByVal value As Int32)
            _F125 = value
        End Set
    End Property

    Public Property F250() As Int32
        Get
            Return _F250
        End Get
        Set(ByVal value As Int32)
            _F250 = value
        End Set
    End Property

    Public Property F500() As Int32
        Get
            Return _F500
        End Get
        Set(ByVal value As Int32)
            _F500 = value
        End Set
    End Property

    Public Property F1000() As Int32
        Get
            Return _F1000
        End Get
        Set(ByVal value As Int32)
            _F1000 = value
        End Set
    End Property

    Public Property F2000() As Int32
        Get
            Return _F2000
        End Get
        Set(ByVal value As Int32)
            _F2000 = value
        End Set
    End Property

    Public Property F4000() As Int32
        Get
            Return _F4000
        End Get
        Set(ByVal value As Int32)
            _F4000 = value
        End Set
    End Property

    Public Property F8000() As Int32
        Get
            Return _F8000
        End Get
        Set(ByVal value As Int32)
            _F8000 = value
        End Set
    End Property

    Public Property VZU() As Int32
        Get
            Return _VZU
        End Get
        Set(ByVal value As Int32)
            _VZU = value
        End Set
    End Property

    ''' <summary>
    ''' DBA is a stored value: after F63 to F8000 are changed, it keeps its old number until a
    ''' caller sets it again.
    ''' </summary>
    Public Property DBA() As Int32
        Get
            Return _DBA
        End Get
        Set(ByVal value As Int32)
            _DBA = value
        End Set
    End Property

    Public Property PESO() As Int32
        Get
            Return _PESO
        End Get
        Set(ByVal value As Int32)
            _PESO = value
        End Set
    End Property

    ''' <summary>
    ''' The price is stored as given, with no rounding or sign check, so a negative PRECIO is kept
    ''' as it is.
    ''' </summary>
    Public Property PRECIO() As Double
        Get
            Return _PRECIO
        End Get
        Set(ByVal value As Double)
            _PRECIO = value
        End Set
    End Property

    Public Property PG() As String
        Get
            Return _PG
        End Get
        Set(ByVal value As String)
            _PG = value
        End Set
    End Property

    Public Property ORIGEN() As String
        Get
            Return _ORIGEN
        End Get
        Set(ByVal value As String)
            _ORIGEN = value
        End Set
    End Property

    ''' <summary>
    ''' These are the RI band properties; like those of the other groups, each stores its Int32 as
    ''' given, and none of them feeds DbRI or DbaRI.
    ''' </summary>
    Public Property F63RI() As Int32
        Get
            Return _F63RI
        End Get
        Set(ByVal value As Int32)
            _F63RI = value
        End Set
    End Property

    Public Property F125RI() As Int32
        Get
            Return _F125RI
        End Get
        Set(ByVal value As Int32)
            _F125RI = value
        End Set
    End Property

    Public Property F250RI() As Int32
        Get
            Return _F250RI
        End Get
        Set(ByVal value As Int32)
            _F250RI = value
        End Set
    End Property

    Public Property F500RI() As Int32
        Get
            Return _F500RI
        End Get
        Set(ByVal value As Int32)
            _F500RI = value
        End Set
    End Property

    Public Property F1000RI() As Int32
        Get
            Return _F1000RI
        End Get
        Set(ByVal value As Int32)
            _F1000RI = value
        End Set
    End Property

    Public Property F2000RI() As Int32
        Get
            Return _F2000RI
        End Get
        Set(ByVal value As Int32)
            _F2000RI = value
        End Set
    End Property

    Public Property F4000RI() As Int32
        Get
            Return _F4000RI
        End Get
        Set(ByVal value As Int32)
            _F4000RI = value
        End Set
    End Property

    Public Property F8000RI() As Int32
        Get
            Return _F8000RI
        End Get
        Set(ByVal value As Int32)
            _F8000RI = value
        End Set
    End Property

    ''' <summary>
    ''' DbRI is independent of F63RI to F8000RI, and changing a band leaves it unchanged, so code
    ''' that edits the bands must also set DbRI and DbaRI to keep them consistent.
    ''' </summary>
    Public Property DbRI() As Int32
        Get
            Return _DbRI
        End Get
        Set(ByVal value As Int32)
            _DbRI = value
        End Set
    End Property

    Public Property DbaRI() As Int32
        Get
            Return _DbaRI
        End Get
        Set(ByVal value As Int32)
            _DbaRI = value
        End Set
    End Property

    ''' <summary>
    ''' PoRI is a third RI companion with no counterpart in the other groups, and it too is only
    ''' stored.
    ''' </summary>
    Public Property PoRI() As Int32
        Get
            Return _PoRI
        End Get
        Set(ByVal value As Int32)
            _PoRI = value
        End Set
    End Property

    ''' <summary>
    ''' A str group that was never set reads as eight zeros, which cannot be told apart from a group
    ''' filled with zeros.
    ''' </summary>
    Public Property F63str() As Int32
        Get
            Return _F63str
        End Get
        Set(ByVal value As Int32)
            _F63str = value
        End Set
    End Property

    Public Property F125str() As Int32
        Get
            Return _F125str
        End Get
        Set(ByVal value As Int32)
            _F125str = value
        End Set
    End Property

    Public Property F250str() As Int32
        Get
            Return _F250str
        End Get
        Set(ByVal value As Int32)
            _F250str = value
        End Set
    End Property

    Public Property F500str() As Int32
        Get
            Return _F500str
        End Get
        Set(ByVal value As Int32)
            _F500str = value
        End Set
    End Property

    Public Property F1000str() As Int32
        Get
            Return _F1000str
        End Get
        Set(ByVal value As Int32)
            _F1000str = value
        End Set
    End Property

    Public Property F2000str() As Int32
        Get
            Return _F2000str
        End Get
        Set(ByVal value As Int32)
            _F2000str = value
        End Set
    End Property

    Public Property F4000str() As Int32
        Get
            Return _F4000str
        End Get
        Set(ByVal value As Int32)
            _F4000str = value
        End Set
    End Property

    Public Property F8000str() As Int32
        Get
            Return _F8000str
        End Get
        Set(ByVal value As Int32)
            _F8000str = value
        End Set
    End Property

    ''' <summary>
    ''' DBstr and DBAstr are plain stored totals for the str group and do not follow changes to its
    ''' bands.
    ''' </summary>
    Public Property DBstr() As Int32
        Get
            Return _DBstr
        End Get
        Set(ByVal value As Int32)
            _DBstr = value
        End Set
    End Property

    Public Property DBAstr() As Int32
        Get
            Return _DBAstr
        End Get
        Set(ByVal value As Int32)
            _DBAstr = value
        End Set
    End Property

    Public Property F63RC1() As Int32
        Get
            Return _F63RC1
        End Get
        Set(ByVal value As Int32)
            _F63RC1 = value
        End Set
    End Property

    Public Property F125RC1() As Int32
        Get
            Return _F125RC1
        End Get
        Set(ByVal value As Int32)
            _F125RC1 = value
        End Set
    End Property

    Public Property F250RC1() As Int32
        Get
            Return _F250RC1
        End Get
        Set(ByVal value As Int32)
            _F250RC1 = value
        End Set
    End Property

    Public Property F500RC1() As Int32
        Get
            Return _F500RC1
        End Get
        Set(ByVal value As Int32)
            _F500RC1 = value
        End Set
    End Property

    Public Property F1000RC1() As Int32
        Get
            Return _F1000RC1
        End Get
        Set(ByVal value As Int32)
            _F1000RC1 = value
        End Set
    End Property

    Public Property F2000RC1() As Int32
        Get
            Return _F2000RC1
        End Get
        Set(ByVal value As Int32)
            _F2000RC1 = value
        End Set
    End Property

    Public Property F4000RC1() As Int32
        Get
            Return _F4000RC1
        End Get
        Set(ByVal value As Int32)
            _F4000RC1 = value
        End Set
    End Property

    Public Property F8000RC1() As Int32
        Get
            Return _F8000RC1
        End Get
        Set(ByVal value As Int32)
            _F8000RC1 = value
        End Set
    End Property

    ''' <summary>
    ''' DBrc1 and DBArc1 are stored, not summed: with F63RC1 set to 50 and the rest left at 0, DBrc1
    ''' still reads 0 until it is assigned.
    ''' </summary>
    Public Property DBrc1() As Int32
        Get
            Return _DBrc1
        End Get
        Set(ByVal value As Int32)
            _DBrc1 = value
        End Set
    End Property

    Public Property DBArc1() As Int32
        Get
            Return _DBArc1
        End Get
        Set(ByVal value As Int32)
            _DBArc1 = value
        End Set
    End Property

    ''' <summary>
    ''' PoRI shares the Po prefix with these PO band properties, but it is a member of the RI group
    ''' and these setters do not touch it.
    ''' </summary>
    Public Property F63PO() As Int32
        Get
            Return _F63PO
        End Get
        Set(ByVal value As Int32)
            _F63PO = value
        End Set
    End Property

    Public Property F125PO() As Int32
        Get
            Return _F125PO
        End Get
        Set(ByVal value As Int32)
            _F125PO = value
        End Set
    End Property

    Public Property F250PO() As Int32
        Get
            Return _F250PO
        End Get
        Set(ByVal value As Int32)
            _F250PO = value
        End Set
    End Property

    Public Property F500PO() As Int32
        Get
            Return _F500PO
        End Get
        Set(ByVal value As Int32)
            _F500PO = value
        End Set
    End Property

    Public Property F1000PO() As Int32
        Get
            Return _F1000PO
        End Get
        Set(ByVal value As Int32)
            _F1000PO = value
        End Set
    End Property

    Public Property F2000PO() As Int32
        Get
            Return _F2000PO
        End Get
        Set(ByVal value As Int32)
            _F2000PO = value
        End Set
    End Property

    Public Property F4000PO() As Int32
        Get
            Return _F4000PO
        End Get
        Set(ByVal value As Int32)
            _F4000PO = value
        End Set
    End Property

    Public Property F8000PO() As Int32
        Get
            Return _F8000PO
        End Get
        Set(ByVal value As Int32)
            _F8000PO = value
        End Set
    End Property

    ''' <summary>
    ''' DBpo and DBApo follow the same stored-total rule as the other groups.
    ''' </summary>
    Public Property DBpo() As Int32
        Get
            Return _DBpo
        End Get
        Set(ByVal value As Int32)
            _DBpo = value
        End Set
    End Property

    Public Property DBApo() As Int32
        Get
            Return _DBApo
        End Get
        Set(ByVal value As Int32)
            _DBApo = value
        End Set
    End Property

    ''' <summary>
    ''' The POa band properties are the last group, and since they have no totals of their own, any
    ''' total for them must be computed by the reader.
    ''' </summary>
    Public Property F63POa() As Int32
        Get
            Return _F63POa
        End Get
        Set(ByVal value As Int32)
            _F63POa = value
        End Set
    End Property

    Public Property F125POa() As Int32
        Get
            Return _F125POa
        End Get
        Set(ByVal value As Int32)
            _F125POa = value
        End Set
    End Property

    Public Property F250POa() As Int32
        Get
            Return _F250POa
        End Get
        Set(ByVal value As Int32)
            _F250POa = value
        End Set
    End Property

    Public Property F500POa() As Int32
        Get
            Return _F500POa
        End Get
        Set(ByVal value As Int32)
            _F500POa = value
        End Set
    End Property

    Public Property F1000POa() As Int32
        Get
            Return _F1000POa
        End Get
        Set(ByVal value As Int32)
            _F1000POa = value
        End Set
    End Property

    Public Property F2000POa() As Int32
        Get
            Return _F2000POa
        End Get
        Set(ByVal value As Int32)
            _F2000POa = value
        End Set
    End Property

    Public Property F4000POa() As Int32
        Get
            Return _F4000POa
        End Get
        Set(ByVal value As Int32)
            _F4000POa = value
        End Set
    End Property

    Public Property F8000POa() As Int32
        Get
            Return _F8000POa
        End Get
        Set(ByVal value As Int32)
            _F8000POa = value
        End Set
    End Property

    ''' <summary>
    ''' MATERIAL and PERFIL are free text with no list of allowed values checked here, so spelling
    ''' and case are kept exactly as assigned.
    ''' </summary>
    Public Property MATERIAL() As String
        Get
            Return _MATERIAL
        End Get
        Set(ByVal value As String)
            _MATERIAL = value
        End Set
    End Property

    Public Property PERFIL() As String
        Get
            Return _PERFIL
        End Get
        Set(ByVal value As String)
            _PERFIL = value
        End Set
    End Property

    ''' <summary>
    ''' CODIGO is only stored, and nothing here makes it unique across records.
    ''' </summary>
    Public Property CODIGO() As String
        Get
            Return _CODIGO
        End Get
        Set(ByVal value As String)
            _CODIGO = value
        End Set
    End Property

    Public Property TEXTO() As String
        Get
            Return _TEXTO
        End Get
        Set(ByVal value As String)
            _TEXTO = value
        End Set
    End Property

    ''' <summary>
    ''' DC_TEXTO is separate from TEXTO, so setting one leaves the other as it was.
    ''' </summary>
    Public Property DC_TEXTO() As String
        Get
            Return _DC_TEXTO
        End Get
        Set(ByVal value As String)
            _DC_TEXTO = value
        End Set
    End Property

    ''' <summary>
    ''' DLLVERSION is ordinary data, and assigning it has no effect on how the record behaves.
    ''' </summary>
    Public Property DLLVERSION() As String
        Get
            Return _DLLVERSION
        End Get
        Set(ByVal value As String)
            _DLLVERSION = value
        End Set
    End Property

End Class
End Namespace
