''' <summary>
''' TabControl whose tab headers are painted by the control: HeaderBackColor and HeaderForeColor
''' for the tabs, HeaderSelectedBackColor and HeaderSelectedForeColor for the open one, the text in
''' HeaderFont placed by HeaderAlignment, and a HeaderBorderColor frame. HeaderWidth and
''' HeaderHeight give the tab size; with the tabs on the left or right the two sides of ItemSize
''' swap, so HeaderWidth 120 and HeaderHeight 64 give ItemSize (64, 120).
''' </summary>
Public Class TabControlEx
    Inherits TabControl

    ''' <summary>
    ''' These are the stored tab sizes. ItemSize is built from them only by ajustaCabecera, which
    ''' each property setter calls after storing its value.
    ''' </summary>
    Private _headerWidth As Integer = 120
    Private _headerHeight As Integer = 24

    Public Property HeaderBackColor As Color = Color.FromArgb(0, 153, 89)
    Public Property HeaderForeColor As Color = Color.White
    Public Property HeaderSelectedBackColor As Color = Color.White
    Public Property HeaderSelectedForeColor As Color = Color.FromArgb(0, 153, 89)
    Public Property HeaderBorderColor As Color = Color.Transparent
    Public Property HeaderFont As Font = New Font("Tahoma", 9.75!, FontStyle.Bold)
    Public Property HeaderAlignment As ContentAlignment = ContentAlignment.MiddleLeft

    Public Sub New()
        MyBase.New()
        ' Owner drawing is what makes OnDrawItem run for every tab. Fixed size mode makes ItemSize
        ' apply to all tabs alike.
        DrawMode = TabDrawMode.OwnerDrawFixed
        SizeMode = TabSizeMode.Fixed
    End Sub

    Public Property HeaderWidth As Integer
        Get
            Return _headerWidth
        End Get
        Set(value As Integer)
            _headerWidth = value
            ajustaCabecera()
        End Set
    End Property

    Public Property HeaderHeight As Integer
        Get
            Return _headerHeight
        End Get
        Set(value As Integer)
            _headerHeight = value
            ajustaCabecera()
        End Set
    End Property

    Private Sub ajustaCabecera()
        ' Alignment is read only when HeaderWidth or HeaderHeight is set. If Alignment is changed
        ' later, ItemSize keeps its old orientation until one of the two is set again.
        If Alignment = TabAlignment.Left OrElse Alignment = TabAlignment.Right Then
            ItemSize = New Size(_headerHeight, _headerWidth)
        Else
            ItemSize = New Size(_headerWidth, _headerHeight)
        End If
    End Sub

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        ' e.Index is the tab being drawn. Matching it to SelectedIndex picks the open tab's
        ' colours for both the fill and the text.
        Dim abierta As Boolean = (e.Index = SelectedIndex)
        Dim rect As Rectangle = GetTabRect(e.Index)
        Using fondo As New SolidBrush(If(abierta, HeaderSelectedBackColor, HeaderBackColor))
            e.Graphics.FillRectangle(fondo, rect)
        End Using
        Dim formato As TextFormatFlags = TextFormatFlags.WordBreak Or TextFormatFlags.LeftAndRightPadding
        ' The two Select blocks turn the nine ContentAlignment values into a vertical flag and
        ' then a horizontal flag. BottomRight adds Bottom and Right. MiddleLeft adds only
        ' VerticalCenter, because left is the default of TextRenderer.
        Select Case HeaderAlignment
            Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                formato = formato Or TextFormatFlags.Top
            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                formato = formato Or TextFormatFlags.Bottom
            Case Else
                formato = formato Or TextFormatFlags.VerticalCenter
        End Select
        Select Case HeaderAlignment
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                formato = formato Or TextFormatFlags.HorizontalCenter
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                formato = formato Or TextFormatFlags.Right
        End Select
        TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, HeaderFont, rect, If(abierta, HeaderSelectedForeColor, HeaderForeColor), formato)
        ' Transparent means no frame is drawn. The rectangle is one pixel narrower and shorter, so
        ' its right and bottom edges stay inside the tab.
        If HeaderBorderColor <> Color.Transparent Then
            Using borde As New Pen(HeaderBorderColor)
                e.Graphics.DrawRectangle(borde, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
            End Using
        End If
    End Sub
End Class
