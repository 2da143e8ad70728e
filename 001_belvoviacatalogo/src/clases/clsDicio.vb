' Looks up translated texts by code in a language table and adapts catalogue data rows for
' display, while a second class creates, checks and removes record locks keyed by file name and
' record number. clsDicio loads its table once in the constructor, and every lookup goes through
' IdiomaObj, which turns each "[*]" marker in the stored text into a line break. The row methods
' call trTex to replace column values such as TECHO or option letters with texts. clsRed builds
' the lock owner as the Windows user name followed by the host's first IP address in parentheses,
' and uses that same string to test, write and delete lock records on the given disk.
Option Compare Text

Imports belvovia.datos

Namespace clases
Public Class clsDicio
    ''' <summary>
    ''' Texts keyed by code. Rows.Find in IdiomaObj needs this table to have a primary key. The
    ''' parameterless constructor leaves it Nothing, so every lookup then falls into the Catch and
    ''' returns "".
    ''' </summary>
    Protected textosTB As DataTable
    Public Sub New(ByVal idioma As String, Optional ByVal queParte As String = "")
        ' An empty or missing part falls back to "texto".
        Dim parte As String = If(String.IsNullOrEmpty(queParte), "texto", queParte)
        Dim Idiomas As New Aplicacion.Grupos.clsIdiomas(idioma, parte)
        textosTB = Idiomas.getListadoDT()
    End Sub
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Returns the text for a code with line breaks in place of "[*]"; an unknown code yields "".
    ''' </summary>
    Public Function trTex(ByVal codigo As String) As String
        Dim resultado As String = ""
        Dim texto() As String = Split(IdiomaObj(codigo, textosTB), "[*]")

        For Each cadena As String In texto
            ' Only the piece at the final index gets no line break after it.
            If Array.IndexOf(texto, cadena) < texto.Length - 1 Then
                resultado &= cadena & vbCrLf
            Else
                resultado &= cadena
            End If
        Next

        trTex = resultado
    End Function
    ''' <summary>
    ''' Finds the row whose primary key equals the trimmed nombreOBJ and reads its "texto" column. A
    ''' missing row or a DBNull leaves "", and any exception, such as a table without a primary key,
    ''' also returns "".
    ''' </summary>
    Public Function IdiomaObj(ByVal nombreOBJ As String, ByVal tablaOBJ As DataTable) As String
        Try
            IdiomaObj = ""
            Dim oFila As DataRow = tablaOBJ.Rows.Find(nombreOBJ.Trim)
            If oFila IsNot Nothing AndAlso (Not IsDBNull(oFila("texto"))) Then
                IdiomaObj = oFila("texto")
            End If

            Dim resultado As String = ""
            Dim texto() As String = Split(IdiomaObj, "[*]")
            For i As Integer = 0 To texto.Length - 1
                Dim cadena As String = texto(i)
                If i < texto.Length - 1 Then
                    resultado &= cadena & vbCrLf
                Else
                    resultado &= cadena
                End If
            Next
            IdiomaObj = resultado

            IdiomaObj = IdiomaObj

        Catch ex As Exception
            IdiomaObj = ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the row untouched, as do trDifusoresMinoLin, trDifusoresCombiLin and trAudixLin
    ''' below.
    ''' </summary>
    Public Function trValvulasLin(ByVal linea As DataRow) As DataRow

        'Cambio: 23/07/2013
        'Código preparado para cuando se traduzca el literal

        Return linea
    End Function
    Public Function trDifusoresMinoLin(ByVal linea As DataRow) As DataRow

        'Cambio: 23/07/2013
        'Código preparado para cuando se traduzca el literal

        Return linea
    End Function
    Public Function trDifusoresCombiLin(ByVal linea As DataRow) As DataRow

        'Cambio: 23/07/2013
        'Código preparado para cuando se traduzca el literal

        Return linea
    End Function
    Public Function trAudixLin(ByVal linea As DataRow) As DataRow

        'Cambio: 23/07/2013
        'Código preparado para cuando se traduzca el literal

        Return linea
    End Function
    Public Function trDifusoresLin(ByVal linea As DataRow) As DataRow
        ' A store row whose calculator has no TECHO (a valve's) holds an empty cell there.
        If linea.Table.Columns.Contains("TECHO") Then linea("TECHO") = trTex(linea("TECHO").ToString)
        ' Option Compare Text makes this comparison case-insensitive, and the LAMAS column must
        ' accept a string after holding a number.
        If linea("TIPO") = "DQJ-SL" Then
            ' Values below 3 become "H" and 3 or more become "V"; for example, 2 gives "H" and 4
            ' gives "V".
            If linea("LAMAS") < 3 Then
                linea("LAMAS") = "H"
            Else
                linea("LAMAS") = "V"
            End If
        End If

        Return linea
    End Function
    Public Function trRejillaLin(ByVal linea As DataRow) As DataRow
        If linea.Table.Columns.Contains("TECHO") Then linea("TECHO") = trTex(linea("TECHO"))
        If linea.Table.Columns.Contains("VK") Then
            If IsNumeric(linea("VK")) Then
                ' VK is compared with 0 only after IsNumeric passes, so text values are left
                ' alone; a 0 or "0" becomes an empty cell.
                If linea("VK") = 0 Then
                    linea("VK") = ""
                End If
            End If
        End If


        Return linea
    End Function
    Public Function trObturaLin(ByVal linea As DataRow) As DataRow

        'Codigo preparado para lo comentado en el servicio DOC/ENG
        If linea.Table.Columns.Contains("ANGULO") Then
            ' A zero ANGULO is blanked in the same way as VK.
            If IsNumeric(linea("ANGULO")) Then
                If linea("ANGULO") = 0 Then
                    linea("ANGULO") = ""
                End If
            End If
        End If

        If linea.Table.Columns.Contains("OPCIONES") Then
            ' Under Option Compare Text, "a" and "e" also match, and they are replaced by the
            ' texts for the codes ASP and EXP; any other value stays as it is.
            If linea("OPCIONES") = "A" Then
                linea("OPCIONES") = trTex("ASP")
            End If
            If linea("OPCIONES") = "E" Then
                linea("OPCIONES") = trTex("EXP")
            End If
        End If


        Return linea
    End Function

End Class

Public Class clsRed

    Protected Disco As String

    Public Sub New(ByVal disco As String)
        Me.Disco = disco
    End Sub

    ''' <summary>
    ''' Returns True only when the loaded lock record has a nonzero RECNO and an owner different
    ''' from the current user-and-host string. An absent lock, or one owned by this user on this
    ''' host, returns False.
    ''' </summary>
    Public Function BloqueadaFicha(ByVal ficha As Integer, ByVal fichero As String) As Boolean
        Dim bloqueadaPor As New Aplicacion.clsBloqueo(Disco, fichero, ficha)
        'El primero si existe devuelve FALSE como en clipper, si no existe o lo modifico yo devuelve TRUE
        If bloqueadaPor.getDataTable.Rows.Count > 0 AndAlso bloqueadaPor.getParametro("RECNO") <> 0 AndAlso _
            bloqueadaPor.getParametro("USUARIO") <> System.Environment.UserName & "(" & Net.Dns.GetHostEntry(Net.Dns.GetHostName).AddressList(0).ToString & ")" Then
            Return True
        End If
        Return False

    End Function
    Public Function recLock(ByVal ficha As Integer, ByVal fichero As String) As Boolean
        ' Record 0 always writes a lock entry. Otherwise the entry is written unless another owner
        ' holds the record, so False means someone else has it; a lock this user already holds is
        ' written again.
        If ficha = 0 OrElse Not BloqueadaFicha(ficha, fichero) Then
            ' The lock object is built with 0, then FILE, RECNO and the owner are filled in before
            ' setDatos stores it.
            Dim MiBloqueo As New Aplicacion.clsBloqueo(Disco, 0)

            With MiBloqueo
                .setParametro("FILE", fichero)
                .setParametro("RECNO", ficha)
                .setParametro("USUARIO", System.Environment.UserName & "(" & Net.Dns.GetHostEntry(Net.Dns.GetHostName).AddressList(0).ToString & ")")
                .setDatos()
            End With
            Return True
        Else
            Return False
        End If
    End Function
    Public Function unRecLock(ByVal ficha As Integer, ByVal fichero As String) As Boolean
        ' Deletes this owner's lock on the file and record and always returns True.
        Dim MiBloqueo As New Aplicacion.clsBloqueo(Disco, System.Environment.UserName & "(" & Net.Dns.GetHostEntry(Net.Dns.GetHostName).AddressList(0).ToString & ")", fichero, ficha)

        MiBloqueo.eliminar()
        Return True
    End Function
    Public Function unUserLock() As Boolean

        ' Deletes every lock returned for the current user-and-host owner.
        Dim MiBloqueo As New Aplicacion.Grupos.clsGrpBloqueos(Disco, System.Environment.UserName & "(" & Net.Dns.GetHostEntry(Net.Dns.GetHostName).AddressList(0).ToString & ")")
        For Each BQ As Aplicacion.clsBloqueo In MiBloqueo.getListadoOBJ
            BQ.eliminar()
        Next
    End Function
    Public Function unCeroLock() As Boolean

        ' Deletes each lock returned by the group built with 0 in place of an owner string.
        Dim MiBloqueo As New Aplicacion.Grupos.clsGrpBloqueos(Disco, 0)
        For Each BQ As Aplicacion.clsBloqueo In MiBloqueo.getListadoOBJ
            BQ.eliminar()
        Next
    End Function
End Class
End Namespace
