''' <summary>
''' Picture button whose images come from one of four image lists, chosen by the control's current
''' Height (25, 32, 33 or 22). Image 0 is the normal state and image 1 the hover state. A click on
''' the picture raises botonON. H must be set before listaPic, because listaPic picks its target
''' list by Height.
''' </summary>
Public Class miBoton
    Dim miNombre As String
    Public Event botonON(sender As Object, e As EventArgs)

    WriteOnly Property ToolTipText() As String
        Set(ByVal value As String)
            ttBoton.SetToolTip(picBoton, value)
        End Set
    End Property

    WriteOnly Property W() As Integer
        Set(ByVal value As Integer)
            ' A zero value is ignored; any other value resizes both the control and its picture.
            If Not value = 0 Then
                Me.Width = value
                picBoton.Width = value
            End If
        End Set
    End Property

    WriteOnly Property H() As Integer
        Set(ByVal value As Integer)
            If Not value = 0 Then
                Me.Height = value
                picBoton.Height = value
            End If
        End Set
    End Property

    WriteOnly Property listaPic() As ImageList
        Set(ByVal value As ImageList)
            ' Each call appends to the chosen list, so images 0 and 1 stay those of the first
            ' call. At any other height, the images are dropped and no picture is set.
            For Each im As Image In value.Images
                Select Case Me.Height
                    Case 25 : lstPic120x25.Images.Add(im)
                    Case 32 : lstPic32x32.Images.Add(im)
                    Case 33 : lstPic54x33.Images.Add(im)
                    Case 22 : lstPic36x22.Images.Add(im)
                End Select
            Next
            Select Case Me.Height
                Case 25 : picBoton.Image = lstPic120x25.Images(0)
                Case 32 : picBoton.Image = lstPic32x32.Images(0)
                Case 33 : picBoton.Image = lstPic54x33.Images(0)
                Case 22 : picBoton.Image = lstPic36x22.Images(0)
            End Select

        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' This runs on MouseEnter and needs at least two images in the active list.
    ''' </summary>
    Private Sub picBoton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoton.MouseEnter
        Select Case Me.Height
            Case 25 : picBoton.Image = lstPic120x25.Images(1)
            Case 32 : picBoton.Image = lstPic32x32.Images(1)
            Case 33 : picBoton.Image = lstPic54x33.Images(1)
            Case 22 : picBoton.Image = lstPic36x22.Images(1)
        End Select
    End Sub

    Private Sub picBoton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoton.MouseLeave
        Select Case Me.Height
            Case 25 : picBoton.Image = lstPic120x25.Images(0)
            Case 32 : picBoton.Image = lstPic32x32.Images(0)
            Case 33 : picBoton.Image = lstPic54x33.Images(0)
            Case 22 : picBoton.Image = lstPic36x22.Images(0)
        End Select
    End Sub

    ''' <summary>
    ''' Overridable; the picture, not the control, is passed on as sender.
    ''' </summary>
    Protected Overridable Sub picBoton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoton.Click
        RaiseEvent botonON(sender, e)

    End Sub
End Class
