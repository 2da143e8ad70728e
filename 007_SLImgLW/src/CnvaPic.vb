' Composes a Bitmap from layered images in an embedded resource set, choosing them by fields
' parsed from a dash-separated Codigo. Each read of getImg opens the set named by Recurso and
' parses Codigo. It then draws a base image, a Cotas overlay, an optional Rejilla overlay and an
' optional BocaRedonda image, and writes Medidas near the top right. The base image is required:
' if it cannot be loaded, an InvalidOperationException naming the key and the resource base name
' escapes getImg. Each drawn image is disposed by its own Using block right after it is drawn.
Imports System.Drawing
Imports System.Resources

Public Class CnvaPic
    Implements ICnvaPic
    ''' <summary>
    ''' The namespace of My.Application's type with every "My" removed; "App.My" becomes "App.", so
    ''' the default base name is "App.resCNVApic".
    ''' </summary>
    Private resxNS As String = My.Application.GetType.Namespace.Replace("My", "")
    Private rm As ResourceManager
    Private miFont As New Drawing.Font("Tahoma", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    Private _modelo As String = ""
    Private _rejilla As String = ""
    Private _cnxagua As String = ""
    Private _boca As String = ""
    Private _bocadiametro As String = ""
    Private _miImagen As Bitmap = Nothing
    Public Property w As Integer = 400 Implements ICnvaPic.w
    Public Property h As Integer = 400 Implements ICnvaPic.h

    Public Property Codigo As String = Nothing Implements ICnvaPic.Codigo
    Public Property Medidas As String = Nothing Implements ICnvaPic.Medidas
    Public ReadOnly Property getImg As Bitmap Implements ICnvaPic.getImg
        Get
            pintaMeGx()
            Return _miImagen
        End Get
    End Property

    Private Sub pintaMeGx()
        ' With h = 400 this gives 500, so each layer is scaled into a 500 by 400 rectangle at the
        ' origin.
        Dim _h As Integer = CType(Math.Round(h * 1.25, 0), Integer)
        ' A Nothing Codigo compares equal to "" in VB, so an unset code returns Nothing instead of
        ' failing to parse.
        If _Codigo = "" Or _Recurso = "" Then
            _miImagen = Nothing
            Exit Sub
        Else
            ' The manager is rebuilt on every read, so Recurso can change between reads.
            rm = New ResourceManager(resxNS & _Recurso, My.Application.GetType.Assembly)
            ' Must run before the lookups below, because every resource key is built from the
            ' fields set here. A malformed code throws out of getImg.
            imputVal(Codigo)
            _miImagen = New Bitmap(w, h)
            Using gx As Graphics = Graphics.FromImage(_miImagen)
            With gx
                .Clear(Color.White)
                ' The Using block disposes each fetched image as soon as it is drawn, which keeps
                ' no image alive between reads.
                Using img As Image = ImgMaster()
                    .DrawImage(img, New RectangleF(0, 0, _h, h))
                End Using
                Using img As Image = ImgCotas()
                    .DrawImage(img, New RectangleF(0, 0, _h, h))
                End Using
                ' The Rejilla overlay is added only when the first character of field 8 is "0";
                ' the same condition makes ImgMaster use "L" in its key.
                If _rejilla = "0" Then
                    Using img As Image = ImgRejilla()
                        .DrawImage(img, New RectangleF(0, 0, _h, h))
                    End Using
                End If
                ' A boca of "0" also covers a raw 9, since imputVal maps 9 to "0".
                If _boca <> "0" AndAlso _boca <> "9" Then
                    If _bocadiametro <> "0" AndAlso _bocadiametro <> "1" AndAlso _bocadiametro <> "9" Then
                        Using img As Image = CType(rm.GetObject("BocaRedonda"), Drawing.Bitmap)
                            .DrawImage(img, New RectangleF(w - 90, 90, 60, 60))
                        End Using
                    End If
                End If
                Using br As New SolidBrush(Color.FromArgb(0, 159, 89))
                    ' Drawn last so the text sits above every layer, inside a 150 by 75 box whose
                    ' right edge matches the bitmap's right edge.
                    .DrawString(Medidas, miFont, br, New RectangleF(w - 150, 20, 150, 75))
                End Using
            End With
            End Using

        End If
    End Sub
    ''' <summary>
    ''' Key example: "M", rejilla "0", "W2", boca "3" gives "M_L_W2_3".
    ''' </summary>
    Private Function ImgMaster() As Drawing.Image
        Dim aKey As String = _modelo & "_" & If(_rejilla = "0", "L", _rejilla) & "_" & _cnxagua & "_" & _boca
        Try
            Dim aImg As Drawing.Image = CType(Me.rm.GetObject(aKey), System.Drawing.Bitmap)
            ' ResourceManager returns Nothing for an absent key. Throwing here sends that case
            ' through the same Catch, so the wrapped exception always names the key.
            If aImg Is Nothing Then Throw New MissingManifestResourceException(aKey)
            Return aImg
        Catch ex As Exception
            ' Wraps a lookup failure, a wrong resource type and a missing key alike, keeping the
            ' cause as the inner exception.
            Throw New InvalidOperationException("Cannot load image '" & aKey & "' from " & resxNS & _Recurso & ".", ex)
        End Try
    End Function

    ''' <summary>
    ''' W1 gives CotasD and W2 gives CotasI. W3 or W4 gives CotasI only when boca is "2", otherwise
    ''' CotasD. Any other value, or a failed lookup, gives Nothing.
    ''' </summary>
    Private Function ImgCotas() As Drawing.Image
        Dim aRet As Image = Nothing
        Try
            If _cnxagua = "W1" Then
                aRet = CType(Me.rm.GetObject("CotasD"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W2" Then
                aRet = CType(Me.rm.GetObject("CotasI"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W3" AndAlso _boca <> "2" Then
                aRet = CType(Me.rm.GetObject("CotasD"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W3" AndAlso _boca = "2" Then
                aRet = CType(Me.rm.GetObject("CotasI"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W4" AndAlso _boca <> "2" Then
                aRet = CType(Me.rm.GetObject("CotasD"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W4" AndAlso _boca = "2" Then
                aRet = CType(Me.rm.GetObject("CotasI"), System.Drawing.Bitmap)
            End If
            Return aRet
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same choice as ImgCotas, between G0D and G0I.
    ''' </summary>
    Private Function ImgRejilla() As Drawing.Image
        Dim aRet As Image = Nothing
        Try
            If _cnxagua = "W1" Then
                aRet = CType(Me.rm.GetObject("G0D"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W2" Then
                aRet = CType(Me.rm.GetObject("G0I"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W3" AndAlso _boca <> "2" Then
                aRet = CType(Me.rm.GetObject("G0D"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W3" AndAlso _boca = "2" Then
                aRet = CType(Me.rm.GetObject("G0I"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W4" AndAlso _boca <> "2" Then
                aRet = CType(Me.rm.GetObject("G0D"), System.Drawing.Bitmap)
            ElseIf _cnxagua = "W4" AndAlso _boca = "2" Then
                aRet = CType(Me.rm.GetObject("G0I"), System.Drawing.Bitmap)
            End If
            Return aRet
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Requires at least 13 fields after splitting on '-'. Fields 1 to 7 and 9 are not read.
    ''' </summary>
    Private Sub imputVal(code As String)
        Dim lis = New List(Of String)(code.Split("-"c))
        _modelo = lis(0)
        _rejilla = lis(8).Substring(0, 1)
        _cnxagua = lis(12)
        ' The second character of field 10 must convert to a number. A 9 there is stored as "0",
        ' so "X9" and "X0" both skip the BocaRedonda image.
        _boca = If(CType(lis(10).ToString.Substring(1, 1), Double) = 9, "0", lis(10).ToString.Substring(1, 1))
        _bocadiametro = lis(11)
    End Sub

    ''' <summary>
    ''' Suffix appended to resxNS. Setting it to "" makes getImg return Nothing.
    ''' </summary>
    Public Property Recurso As String = "resCNVApic" Implements ICnvaPic.Recurso
End Class
