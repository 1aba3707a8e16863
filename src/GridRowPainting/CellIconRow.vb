' A DataGridView row that holds an ek.RowRecord model and a flag that switches the row into a
' custom-drawn mode. When the row is flagged, Paint draws its own band across the displayed
' columns, with the model's text, border lines and one of two grid images. PaintCells is then
' skipped so the normal cells do not paint over that band. HitTestIcon checks whether a mouse
' event lands on the image square that Paint draws. GetState narrows the reported state of
' unflagged rows whose model method returns True.
Imports System.ComponentModel

Namespace GridRowPainting
Friend Class CellIconRow
    Inherits DataGridViewRow
#Region "  - Properties -  "
    Private _flagged As Boolean
    ''' <summary>
    ''' Stored as Object and cast back to ek.RowRecord by the Model property.
    ''' </summary>
    Private _model As Object

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property Model() As ek.RowRecord
        Get
            Return CType(_model, ek.RowRecord)
        End Get
        Set(ByVal value As ek.RowRecord)
            _model = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property Flagged() As Boolean
        Get
            Return _flagged
        End Get
        Set(ByVal value As Boolean)
            _flagged = value
        End Set
    End Property

    ''' <summary>
    ''' Both shorter constructors chain to the three-argument one. They default to no model and not
    ''' flagged.
    ''' </summary>
    Public Sub New()
        Me.New(Nothing, False)
    End Sub
    Public Sub New(ByVal record As ek.RowRecord)
        Me.New(record, False)
    End Sub
    Public Sub New(ByVal record As ek.RowRecord, ByVal isFlagged As Boolean)
        MyBase.New()
        _model = record
        _flagged = isFlagged
    End Sub

#End Region

#Region "  - Inherits -  "

    ''' <summary>
    ''' The And keeps only the Selected bit of the base state, and only for an unflagged row with a
    ''' model whose method returns True. For example, Visible|Displayed|Selected becomes Selected,
    ''' and Visible alone becomes no state. Flagged rows and rows without a model report the base
    ''' state unchanged.
    ''' </summary>
    Public Overrides Function GetState(ByVal rowIndex As Integer) As DataGridViewElementStates
        Dim value As Boolean
        If _flagged Then
            value = False
        ElseIf _model Is Nothing Then
            value = False
        Else
            value = Me.Model.__n096ef2de9581e7e7e574b55f()
        End If

        If Not value Then
            Return MyBase.GetState(rowIndex)
        End If

        Return MyBase.GetState(rowIndex) And DataGridViewElementStates.Selected
    End Function

    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal rowBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal rowState As System.Windows.Forms.DataGridViewElementStates, ByVal isFirstDisplayedRow As Boolean, ByVal isLastVisibleRow As Boolean)
        Dim show As Boolean = _flagged

        If show Then
            Dim grid As ej.CellRenderInfo = CType(Me.DataGridView, ej.CellRenderInfo)
            Dim X, lXofRowHeader As Integer

            If grid.RowHeadersVisible Then
                lXofRowHeader = grid.RowHeadersWidth
            Else
                lXofRowHeader = 0
            End If
            Dim brush As New SolidBrush(grid.DefaultCellStyle.BackColor)
            Dim tmpwhite As New SolidBrush(Color.FromKnownColor(KnownColor.GradientActiveCaption))
            Dim tmpWidth As Integer = grid.Columns.GetColumnsWidth(DataGridViewElementStates.Displayed)

            ' The band starts after the row headers and moves left as the grid scrolls
            ' horizontally. For example, headers 40 wide scrolled by 15 give X = 25.
            X = lXofRowHeader - grid.HorizontalScrollingOffset
            Dim lLeft As Integer = rowBounds.Left + X
            graphics.FillRectangle(brush, lLeft, rowBounds.Top, tmpWidth, rowBounds.Height - 1)

            graphics.DrawString(Me.Model.Text, grid.Font, Brushes.Black, X + 23, rowBounds.Bottom - 18)

            ' Draws a 2-pixel strip along the bottom of the row. It also adds a 1-pixel right edge
            ' when the cells have vertical borders.
            graphics.FillRectangle(tmpwhite, lLeft, rowBounds.Bottom - 2, tmpWidth - 1, 2)
            If grid.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical OrElse grid.CellBorderStyle = DataGridViewCellBorderStyle.Single Then
                graphics.FillRectangle(tmpwhite, lLeft + tmpWidth - 1, rowBounds.Top, 1, rowBounds.Height)
            End If

            ' The same model method chooses between agoq and agop. The chosen image is drawn
            ' 11x11, placed 4 pixels right of the band's left edge and 18 pixels above the row
            ' bottom.
            If Me.Model.__n096ef2de9581e7e7e574b55f() Then
                If grid.agoq IsNot Nothing _
                Then graphics.DrawImage(grid.agoq, lLeft + 4, rowBounds.Bottom - 18, 11, 11)
            Else
                If grid.agop IsNot Nothing _
                Then graphics.DrawImage(grid.agop, lLeft + 4, rowBounds.Bottom - 18, 11, 11)
            End If
            brush.Dispose()
            tmpwhite.Dispose()
        End If

        ' Base painting still runs after the custom drawing. The PaintCells override stops it from
        ' painting cells on flagged rows.
        MyBase.Paint(graphics, clipBounds, rowBounds, rowIndex, rowState, isFirstDisplayedRow, isLastVisibleRow)
    End Sub

    Protected Overrides Sub PaintCells(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal rowBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal rowState As System.Windows.Forms.DataGridViewElementStates, ByVal isFirstDisplayedRow As Boolean, ByVal isLastVisibleRow As Boolean, ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)
        If Not _flagged Then
            MyBase.PaintCells(graphics, clipBounds, rowBounds, rowIndex, rowState, isFirstDisplayedRow, isLastVisibleRow, paintParts)
        End If
    End Sub

#End Region

    Friend Function HitTestIcon(ByVal e As DataGridViewCellMouseEventArgs) As Boolean
        Dim flag As Boolean = False
        ' A negative column index means the row header, which never counts as a hit.
        If e.ColumnIndex < 0 Then
            Return flag
        End If

        Dim grid As ej.CellRenderInfo = CType(Me.DataGridView, ej.CellRenderInfo)
        Dim rowRectangle As Rectangle = grid.GetRowDisplayRectangle(Me.Index, False)
        Dim mouseX As Integer = e.X
        Dim column As DataGridViewColumn = grid.Columns(e.ColumnIndex)

        ' These bounds bracket the 11-pixel image that Paint draws. A hit needs x strictly between
        ' 4 and 16 past the left edge and y between 18 and 7 above the row's bottom, in the first
        ' displayed column only.
        If _flagged AndAlso column.DisplayIndex = 0 _
            AndAlso mouseX > rowRectangle.Left + 4 AndAlso mouseX < rowRectangle.Left + 16 _
            AndAlso e.Y > rowRectangle.Height - 18 AndAlso e.Y < rowRectangle.Height - 7 Then
            flag = True
        End If
        Return flag
    End Function

End Class
End Namespace
