''' <summary>
''' Builds a text column already set up and attached to a given grid. The parameterised constructor
''' makes regular and bold fonts from the grid's header font and binds the column to a data property
''' that also becomes its name. It then sets title, tooltip, width and freezing, picks alignment and
''' format from the alin value, and finally adds itself to the grid's Columns. An exception anywhere
''' in this setup ends it silently, so the column is then not added.
''' </summary>
Public Class miCol
    Inherits DataGridViewTextBoxColumn


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Pass the target grid here; the caller doesn't add the column, because the constructor does
    ''' that as its last step.
    ''' </summary>
    Public Sub New(ByRef df As DataGridView, ByVal var As String, ByVal tit As String, ByVal y As Integer,
                   Optional ByVal quieta As Boolean = False,
                   Optional ByVal alinea As alin = alin.Dcha,
                   Optional ByVal ttip As String = "",
                   Optional ByVal multilinea As Boolean = True,
                   Optional ByRef ColorFondo As Boolean = False,
                   Optional ByRef miColor As Color = Nothing,
                   Optional ByRef miFormato As String = "",
                   Optional ByRef ordename As Boolean = False)
        Try

            ' Both fonts copy the header font's family and size, so cells follow whatever header
            ' font the grid has when the column is built.
            Dim StyCabecera As New Font(df.ColumnHeadersDefaultCellStyle.Font.FontFamily, df.ColumnHeadersDefaultCellStyle.Font.Size, FontStyle.Regular, GraphicsUnit.Point, 0)
            Dim StyCabeceraB As New Font(df.ColumnHeadersDefaultCellStyle.Font.FontFamily, df.ColumnHeadersDefaultCellStyle.Font.Size, FontStyle.Bold, GraphicsUnit.Point, 0)

            DefaultCellStyle.Font = StyCabecera
            DefaultCellStyle.BackColor = Color.White
            If IsNothing(miColor) Then
                DefaultCellStyle.ForeColor = Color.DarkGray
            Else
                DefaultCellStyle.ForeColor = miColor
            End If
            If ColorFondo Then

            End If

            If ordename Then
                SortMode = DataGridViewColumnSortMode.Automatic
            End If

            DataPropertyName = var
            ' Its cells take the type of the value they are bound to (Mono's text cell says Object).
            CellTemplate.ValueType = Nothing
            Name = var
            HeaderText = tit
            HeaderCell.ToolTipText = ttip
            Width = y
            Frozen = quieta
            ' MinimumWidth equals the starting width, so a user can widen the column but never
            ' drag it narrower than y.
            MinimumWidth = y
            ' Frozen columns (quieta) get the bold font, which overrides the regular one set
            ' earlier, so fixed key columns stand out from the scrolling ones.
            If quieta Then
                DefaultCellStyle.Font = StyCabeceraB
            Else
                DefaultCellStyle.Font = StyCabecera
            End If
            If multilinea Then DefaultCellStyle.WrapMode = DataGridViewTriState.True

            ' Only right-aligned columns take miFormato; left and centre ignore it, and Fecha
            ' always uses "d", the short-date pattern. For example, alinea Fecha with miFormato
            ' "N2" still shows dates, not numbers.
            Select Case alinea
                Case alin.Dcha
                    DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    DefaultCellStyle.Format = miFormato
                Case alin.Izq
                    DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case alin.Cen
                    DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case alin.Fecha
                    DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DefaultCellStyle.Format = "d"
            End Select
            ' Adding comes last so the grid receives the column fully styled.
            df.Columns.Add(CType(Me, DataGridViewColumn))
        Catch ex As Exception

        End Try
    End Sub
End Class
