''' <summary>
''' miPanelTitulo ruled into lin rows of equal height by thin grey lines, so each row of values
''' sits between two lines; with lin = 5 on a 141-pixel panel the lines fall at 28, 56, 85 and
''' 113. A lin of 0 or 1 draws no line.
''' </summary>
Public Class miPanelRayas
    Inherits miPanelTitulo

    Protected _lin As Short = 0

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
    End Sub

    Public Property lin As Short
        Get
            Return _lin
        End Get
        Set(value As Short)
            _lin = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The lines go on the background, so the title band painted in Paint stays on top.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
        If _lin > 1 Then
            Dim alto As Double = Height / _lin
            Using lapiz As New Pen(Color.FromArgb(204, 204, 204), 1.0F)
                For fila As Integer = 1 To _lin - 1
                    Dim y As Integer = CInt(fila * alto)
                    e.Graphics.DrawLine(lapiz, 0, y, Width, y)
                Next
            End Using
        End If
    End Sub
End Class
