' Supplies option lists for regulator dimensions and motors. clsVMPdim loads a model DataSet once
' in its constructor and filters its second table into lists of bases, heights and diameters. Each
' list starts with "0", followed by the distinct values in ascending order. clsVRmotor reads an
' embedded XML file with its schema, keeps the motor rows for one model and language, and copies
' them into its own table. listaMotores returns that table, and buscaMotor looks up a row in it by
' id.
Imports ZenvaLio.Modelo.IVariador
Imports ZenvaLio.Modelo.IDimensionado
Namespace Reguladores
Public Class clsVMPdim
    Implements IVMPdim
    Protected SLdata As New datos.clsDatosVMPRO
    Private reguladores As New DataSet
    Public Sub New()
        reguladores = SLdata.sacaModelos
    End Sub
    Public Function dameBases(Altura As Integer) As ArrayList Implements IVMPdim.dameBases
        Dim listaBases As New ArrayList
        listaBases.Add("0")
        ' An Altura of 0 leaves out the height condition. For example, 300 gives "modelo = 'VMPQ'
        ' AND H =300". Sorting by B plus the Contains check produces distinct values in ascending
        ' order.
        Dim str As String = "modelo = 'VMPQ' " & IIf(Altura <> 0, "AND H =" & Altura, "")
        Dim str1 As String = "B"
        Dim DR() As DataRow = reguladores.Tables(1).Select(str, str1)
        For Each Dr1 As DataRow In DR
            If listaBases.Contains(Dr1("B").ToString) = False Then listaBases.Add(Dr1("B").ToString)
        Next
        Return listaBases
    End Function
    Public Function dameAlturas(base As Integer) As ArrayList Implements IVMPdim.dameAlturas
        Dim listaAlturas As New ArrayList
        listaAlturas.Add("0")
        ' This mirrors dameBases: a base of 0 means every VMPQ height is used.
        Dim str As String = "modelo = 'VMPQ' " & IIf(base <> 0, "AND B =" & base, "")
        Dim str1 As String = "H"
        Dim DR() As DataRow = reguladores.Tables(1).Select(str, str1)
        For Each Dr1 As DataRow In DR
            If listaAlturas.Contains(Dr1("H").ToString) = False Then listaAlturas.Add(Dr1("H").ToString)
        Next
        Return listaAlturas
    End Function
    Public Function dameDiametros() As ArrayList Implements IVMPdim.dameDiametros
        Dim listaDiametros As New ArrayList
        listaDiametros.Add("0")
        ' Diameters come only from VMPR rows, with no filter argument.
        Dim str As String = "modelo = 'VMPR'"
        Dim str1 As String = "D"
        Dim DR() As DataRow = reguladores.Tables(1).Select(str, str1)
        For Each Dr1 As DataRow In DR
            If listaDiametros.Contains(Dr1("D").ToString) = False Then listaDiametros.Add(Dr1("D").ToString)
        Next
        Return listaDiametros
    End Function

End Class
Public Class clsVRmotor
    Implements IVRmotor
    Protected miXml As New gen.clsXml
    Protected dt As New DataTable
    Protected tipo As String
    Protected idiomaX As String
    Public Sub New(Tipo As String, idioma As String)
        ' HU, IT, NL and PL fall back to EN, and other codes pass through unchanged.
        idiomaX = IIf(idioma = "HU" Or idioma = "IT" Or idioma = "NL" Or idioma = "PL", "EN", idioma)
        Dim ds As DataSet = miXml.leeXML("ZenvaLio.ReguladoresMotores.xml", "ZenvaLio.ReguladoresMotores.xsd").Copy

        ds.Tables(1).DefaultView.RowFilter = "mv_Modelo = '" & Tipo & "' and mv_Idioma = '" & idiomaX & "'"
        ' The sort on mv_Id fixes the order in which rows are copied into dt.
        ds.Tables(1).DefaultView.Sort = "mv_Id"

        dt.TableName = "MOTORES"
        dt.Columns.Add("mv_Id", GetType(Integer))
        dt.Columns.Add("mv_Modelo", GetType(String))
        dt.Columns.Add("mv_Motor", GetType(String))
        dt.Columns.Add("mv_MinVel", GetType(Integer))
        dt.Columns.Add("mv_MaxVel", GetType(Integer))

        dt.AcceptChanges()


        For Each dv As DataRowView In ds.Tables(1).DefaultView
            Dim r As DataRow = dt.NewRow
            ' Only the five columns defined above are copied, matched by name.
            For Each c As DataColumn In dt.Columns
                r(c.ColumnName) = dv(c.ColumnName)
            Next
            dt.Rows.Add(r)
        Next

    End Sub
    Public Function listaMotores() As System.Data.DataTable Implements IVRmotor.listaMotores
        Return dt
    End Function
    Public Function buscaMotor(Tipo As String, motor As Integer) As System.Data.DataRow Implements IVRmotor.buscaMotor
        ' Returns the first row whose id matches; if none matches, indexing (0) throws
        ' IndexOutOfRangeException.
        Return dt.Select("mv_Id = '" & motor & "'")(0)
    End Function
End Class

End Namespace
