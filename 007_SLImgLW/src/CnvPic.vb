' Builds a composite Bitmap from images in an embedded resource set, choosing the images by fields
' parsed out of a dash-separated Codigo. Each read of getImg runs the whole pipeline again. It
' opens the set named by Recurso and parses Codigo into the private fields. It then draws a base
' image, a Cotas overlay, an optional Rejilla overlay and an optional BocaRedonda image, and
' writes Medidas near the top right. A layer whose image lookup fails or finds nothing is skipped,
' but a malformed Codigo throws out of getImg.
Imports System.Drawing
Imports System.Resources

Public Class cnvPic
    Implements ICnvPic
    ''' <summary>
    ''' Prefix for resource base names: the namespace of My.Application's type with every "My"
    ''' removed, so "App.My" becomes "App." and the base name becomes "App.resCNVpic".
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
    Public Property w As Integer = 400 Implements ICnvPic.w
    Public Property h As Integer = 400 Implements ICnvPic.h

    Public Property Codigo As String = Nothing Implements ICnvPic.Codigo
    Public Property Medidas As String = Nothing Implements ICnvPic.Medidas
    Public ReadOnly Property getImg As Bitmap Implements ICnvPic.getImg
        Get
            pintaMeGx()
            Return _miImagen
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds _miImagen from scratch on every call. VB compares a Nothing string as equal to "",
    ''' so an unset Codigo also leaves the result Nothing.
    ''' </summary>
    Private Sub pintaMeGx()
        ' Layers are drawn 1.25 times as wide as they are tall: with h = 400, each image is scaled
        ' into a 500 by 400 rectangle at the origin.
        Dim _h As Integer = CType(Math.Round(h * 1.25, 0), Integer)
        If _Codigo = "" Or _Recurso = "" Then
            _miImagen = Nothing
            Exit Sub
        Else
            ' A new ResourceManager is created on each call, so a changed Recurso takes effect on
            ' the next read.
            rm = New ResourceManager(resxNS & _Recurso, My.Application.GetType.Assembly)
            ' Parsing must come before the layer lookups, because they build their resource keys
            ' from the fields it sets.
            imputVal(Codigo)
            _miImagen = New Bitmap(w, h)
            Using gx As Graphics = Graphics.FromImage(_miImagen)
            With gx
                .Clear(Color.White)
                ' Draw order sets the stacking: the base image first, overlays on top of it, and
                ' the text last so no image covers it.
                pintaCapa(gx, ImgMaster(), New RectangleF(0, 0, _h, h))
                pintaCapa(gx, ImgCotas(), New RectangleF(0, 0, _h, h))
                If _rejilla = "0" Then
                    pintaCapa(gx, ImgRejilla(), New RectangleF(0, 0, _h, h))
                End If
                ' The 60 by 60 BocaRedonda image starts 90 pixels in from the right border and 90
                ' down, and is drawn only when neither code holds one of its excluded values.
                If _boca <> "0" AndAlso _boca <> "9" Then
                    If _bocadiametro <> "0" AndAlso _bocadiametro <> "1" AndAlso _bocadiametro <> "9" Then
                        pintaCapa(gx, CType(rm.GetObject("BocaRedonda"), Drawing.Bitmap), New RectangleF(w - 90, 90, 60, 60))
                    End If
                End If
                Using br As New SolidBrush(Color.FromArgb(0, 159, 89))
                    .DrawString(Medidas, miFont, br, New RectangleF(w - 150, 20, 150, 75))
                End Using
            End With
            End Using

        End If
    End Sub
    ''' <summary>
    ''' Skips a Nothing layer. Otherwise it disposes the image in Finally, so every image fetched
    ''' from the resource set is released even if DrawImage throws.
    ''' </summary>
    Private Sub pintaCapa(g As Graphics, img As Image, r As RectangleF)
        If img Is Nothing Then Exit Sub
        Try
            g.DrawImage(img, r)
        Finally
            img.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Key example: modelo "M", rejilla "0", cnxagua "W1", boca "2" gives "M_L_W1_2", because a
    ''' rejilla of "0" is written as "L". A failed lookup returns Nothing, so no base image is
    ''' drawn.
    ''' </summary>
    Private Function ImgMaster() As Drawing.Image
        Try
            Return CType(Me.rm.GetObject(_modelo & "_" & If(_rejilla = "0", "L", _rejilla) & "_" & _cnxagua & "_" & _boca), System.Drawing.Bitmap)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' W1 picks CotasD and W2 picks CotasI. W3 and W4 pick CotasI only when boca is "2" and CotasD
    ''' otherwise. Any other cnxagua gives Nothing, and no overlay is drawn.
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
    ''' Uses the same selection rule as ImgCotas, with G0D and G0I.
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
    ''' Needs at least 13 dash-separated fields. Fields 0, 8, 10, 11 and 12 are read, and field 10
    ''' needs a numeric second character or the conversion throws.
    ''' </summary>
    Private Sub imputVal(code As String)
        Dim lis = New List(Of String)(code.Split("-"c))
        _modelo = lis(0)
        _rejilla = lis(8).Substring(0, 1)
        _cnxagua = lis(12)
        ' A second character of 9 is stored as "0": "A9" gives boca "0", while "A2" gives "2".
        _boca = If(CType(lis(10).ToString.Substring(1, 1), Double) = 9, "0", lis(10).ToString.Substring(1, 1))
        _bocadiametro = lis(11)
    End Sub

    ''' <summary>
    ''' Suffix appended to resxNS to form the base name. An empty value makes getImg return Nothing.
    ''' </summary>
    Public Property Recurso As String = "resCNVpic" Implements ICnvPic.Recurso

End Class
