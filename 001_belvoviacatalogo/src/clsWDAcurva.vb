''' <summary>
''' Loads a table of curve rows from an XML file and its schema, then answers lookups keyed by NW
''' and DR. Each sacaX function fetches one row through buscaWDA and converts one column. unaWDA
''' ignores the table and returns the first model row of a configured clsWDA.
''' </summary>
Public Class clsWDAcurva
    Protected objError As New datos.Excepcion.clsError
    Protected miXml As New catalogo.calculo.clsXml
    Protected dt As New DataTable
    Protected tipo As String
    Protected idiomaX As String

    Sub New()
        Try
            ' Copies the second table (index 1) of the loaded data set; any failure is rethrown as
            ' objError, so construction fails.
            dt = miXml.leeXML("belvovia.catalogo.curvaWDA.xml", "belvovia.catalogo.curvaWDA.xsd").Tables(1).Copy
        Catch ex As Exception
            objError.Excepcion = ex
            Throw (objError)
        End Try

    End Sub

    Function buscaWDA(ByVal NW As Integer, ByVal DR As Integer) As DataRow
        Try
            ' Filters with an expression such as "NW = 200 and DR = 3"; with no match, indexing
            ' the empty result throws and is rethrown as objError.
            Return dt.Select("NW = " & NW & " and DR = " & DR)(0)
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

    Function sacaNWs() As DataTable
        Return dt.DefaultView.ToTable(True, "NW")
    End Function

    Function sacaMz(ByVal NW As Integer, ByVal DR As Integer) As Double
        Return CType(buscaWDA(NW, DR)("MZ"), Double)
    End Function

    Function sacaAngulo(ByVal NW As Integer, ByVal DR As Integer) As Integer
        ' CInt rounds half to even, so an ANGULO of 2.5 gives 2.
        Return CInt(CDbl(buscaWDA(NW, DR)("ANGULO")))
    End Function

    Function sacaVzuLin(ByVal NW As Integer, ByVal DR As Integer) As Integer()
        Dim tvzu(1) As Integer
        Dim aux As DataRow
        aux = buscaWDA(NW, DR)

        tvzu(0) = aux("VzuMin")
        tvzu(1) = aux("VzuMax")
        Return tvzu
    End Function

    Function sacaAnguloVena(ByVal NW As Integer, ByVal DR As Integer) As Double
        Return CType(buscaWDA(NW, DR)("VENA"), Double)
    End Function


    ''' <summary>
    ''' When modo is "C", At goes to Atoh, otherwise to Atok; any exception, including an empty
    ''' model table, returns Nothing.
    ''' </summary>
    Function unaWDA(ByVal NW As Integer, ByVal Vzu As Integer, ByVal Xx As Double, ByVal Yy As Double, ByVal DR As Integer, ByVal modo As String, Optional ByVal At As Double = 0) As DataRow

        Try
            Dim miDif As New ZenlaTo.Difusores.clsWDA
            miDif.TIPO = "WDA"
            miDif.NW = NW
            miDif.Temperatura = modo
            miDif.DS = CStr(DR)
            miDif.RS = "NO"
            miDif.VZU = Vzu
            miDif.X = Xx
            miDif.Y = Yy
            miDif.Montaje = ""
            If modo = "C" Then miDif.Atoh = At Else miDif.Atok = At
            miDif.misModelos()
            Return miDif.getModelos.Rows(0)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function


End Class
