' Input control with two modes. When conTexto is on, it takes any text and has no limits. When it
' is off, numeros filters keystrokes so that only digits, backspace, one minus sign and one comma
' decimal separator get through. The text is then read as a number by valorNumerico and checked
' against the stored limits by LimitesMira. Each limit setter refreshes the tooltip from
' limiteText, so the hint follows the limits.
Imports System.ComponentModel

Public Class mCaja
  ''' <summary>
  ''' Turning conTexto on stops all key filtering, empties limiteText and makes LimitesMira return
  ''' False.
  ''' </summary>
  Public Property conTexto As Boolean = True
  Public Property conDecimal As Boolean = False
  Public Property conNegativo As Boolean = False
  Public mToolTip As New ToolTip
  Private _lMin As Double = 0
  Private _lMax As Double = 0
  Private _vExcepcion As Double = 0

  Public Property limiteMinimo As Double
    Get
      Return _lMin
    End Get
    Set(ByVal value As Double)
      _lMin = value
      ' The tooltip is rebuilt whenever the minimum, maximum or exception value changes.
      mToolTip.SetToolTip(Me, limiteText)
    End Set
  End Property

  Public Property limiteMaximo As Double
    Get
      Return _lMax
    End Get
    Set(ByVal value As Double)
      _lMax = value
      mToolTip.SetToolTip(Me, limiteText)
    End Set
  End Property

  Public Property valorExcepcion As Double
    Get
      Return _vExcepcion
    End Get
    Set(ByVal value As Double)
      _vExcepcion = value
      mToolTip.SetToolTip(Me, limiteText)
    End Set
  End Property

  Public ReadOnly Property limiteText As String
    Get
      If Me.conTexto Then
        Return ""
      End If
      ' Example: min 1, max 10 and exception 5 give ">= 1 ; <= 10 and 5". An exception of 0 counts
      ' as none and leaves only a trailing space.
      Return String.Format(">= {0} ; <= {1} {2}", _lMin, _lMax, If(_vExcepcion <> 0, "and " & _vExcepcion, ""))
    End Get
  End Property

  Public ReadOnly Property valorNumerico As Double
    Get
      Dim val As Double
      ' Text that does not parse reads as 0, so an empty box and a box holding "0" give the same
      ' value.
      If Double.TryParse(Me.Text, val) Then
        Return val
      Else
        Return 0
      End If
    End Get
  End Property

  Public ReadOnly Property visibleGrid As Boolean
    Get
      Try
        Dim val As Double
        If Double.TryParse(Me.Text, val) Then
          ' The result is true when the box is visible and is either disabled or holds a nonzero
          ' value. Example: a visible, enabled box holding "0" gives False, and the same box
          ' disabled gives True.
          Return Me.Visible And (Not Me.Enabled Or val <> 0)
        Else
          Return False
        End If
      Catch ex As Exception
        Return False
      End Try
    End Get
  End Property

  Public ReadOnly Property visibleCeroSimple As Boolean
    Get
      Try
        Dim val As Double
        If Double.TryParse(Me.Text, val) Then
          Return Me.Visible Or Me.Enabled
        Else
          Return False
        End If
      Catch ex As Exception
        Return False
      End Try
    End Get
  End Property

  Public Sub numeros(ByRef sender As Object, ByRef e As System.Windows.Forms.KeyPressEventArgs)
    Dim keynum As Integer
    keynum = Asc(e.KeyChar)
    ' Every key starts out rejected. The checks below reopen only digits, backspace and allowed
    ' signs, so any other key, Enter included, is swallowed.
    e.Handled = True

    If keynum = 13 Then
      e.Handled = True
      Exit Sub
    End If

    If keynum >= 48 And keynum <= 57 Or keynum = 8 Then
      e.Handled = False
    End If

    If keynum = Asc("-") Then 'Función para el signo de menos
      If conNegativo Then
        ' A second minus sign is refused, but the position of the first is not checked.
        If InStr(Me.Text, "-") Then e.Handled = True : Exit Sub
        e.Handled = False
      Else
        e.Handled = True : Exit Sub
      End If
    End If

    If keynum = Asc(",") Then
      If conDecimal Then
        If InStr(Me.Text, ",") Then e.Handled = True : Exit Sub
        e.Handled = False
      Else
        e.Handled = True : Exit Sub
      End If
    End If

    If keynum = Asc(".") Then 'para el punto que tambien separa decimales
      If conDecimal Then
        ' A dot is refused once a comma is present, because a dot becomes a comma and only one
        ' separator is allowed.
        If InStr(Me.Text, ",") Then e.Handled = True : Exit Sub
        ' A dot is typed as the comma.
        e.KeyChar = ","c
        e.Handled = False : Exit Sub
      Else
        e.Handled = True
      End If
    End If
  End Sub

  Private Sub mCaja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    ' Keys are filtered only in numeric mode.
    If Not conTexto Then numeros(sender, e)
  End Sub

  Public Function LimitesMira(Optional ByVal minC As Integer = 0, Optional ByVal maxC As Integer = 0, Optional ByVal excepC As Boolean = False) As Boolean
    'Se establecen los limites y muestra si es valido, se puede establecer los bordes en los que se es valido
    'que sian mayor o menor que
    If conTexto Then Return False
    ' Both limits at zero means no limits are set, and this counts as invalid, not unlimited.
    If _lMin = 0 And _lMax = 0 Then Return False
    If _lMin > _lMax Then Return False

    Dim dValor, dMin, dMax As Double
    If Not Double.TryParse(Me.Text, dValor) Then Return False
    dMin = _lMin
    dMax = _lMax

    'en caso de que haya algun elemento exeptuado
    If excepC AndAlso dValor = _vExcepcion Then Return True
    ' A minC of 0 makes the minimum inclusive and 1 makes it exclusive; any other value skips the
    ' check. maxC works the same way. Example: with limits 1 to 10, text "10" and maxC 1, the test
    ' 10 <= 10 holds and the function returns False.
    If minC = 0 AndAlso dMin > dValor Then Return False
    If minC = 1 AndAlso dMin >= dValor Then Return False

    If maxC = 0 AndAlso dMax < dValor Then Return False
    If maxC = 1 AndAlso dMax <= dValor Then Return False

    Return True
  End Function

End Class
