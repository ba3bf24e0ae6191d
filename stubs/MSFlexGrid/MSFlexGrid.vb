' Stands in for the MSFlexGrid ActiveX control (MSFLXGRD.OCX): its aximp wrapper AxMSFlexGridLib.AxMSFlexGrid with
' the event-argument classes, and the MSFlexGridLib enum the code uses. Mono has no ActiveX, so this is a managed grid
' drawn by hand: one fixed row and one fixed column, sizes in twips (15 to a pixel) as the code gives them.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace MSFlexGridLib
    ''' <summary>
    ''' Only three members of the enum are declared here. MSFlexGrid's AlignmentSettings also has
    ''' the top, bottom and right settings, from flexAlignLeftTop (0) to flexAlignRightBottom (8),
    ''' alongside flexAlignGeneral (9).
    ''' </summary>
    Public Enum AlignmentSettings
        flexAlignLeftCenter = 1
        flexAlignCenterCenter = 4
        flexAlignGeneral = 9
    End Enum
End Namespace

Namespace AxMSFlexGridLib

    Public Class DMSFlexGridEvents_MouseMoveEvent
        Public button As Short
        Public shift As Short
        Public x As Integer
        Public y As Integer
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Integer, ByVal y As Integer)
            Me.button = button : Me.shift = shift : Me.x = x : Me.y = y
        End Sub
    End Class

    Public Class DMSFlexGridEvents_KeyDownEvent
        Public keyCode As Short
        Public shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode : Me.shift = shift
        End Sub
    End Class

    Public Class DMSFlexGridEvents_KeyUpEvent
        Public keyCode As Short
        Public shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode : Me.shift = shift
        End Sub
    End Class

    ''' <summary>
    ''' The grid, with its parameterized members as accessor methods (get_TextMatrix, set_ColWidth, ...) as part of the
    ''' code calls them. AxMSFlexGrid adds the same members as properties for the code that calls them so; VB accepts
    ''' both only when they sit in different classes.
    ''' </summary>
    Public Class AxMSFlexGridBase
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Here the grid always has one fixed row and one fixed column. MSFlexGrid instead sets
        ''' these counts through its FixedRows and FixedCols properties, each 1 by default.
        ''' </summary>
        Private Const FilasFijas As Integer = 1, ColsFijas As Integer = 1, AnchoDefecto As Integer = 960

        Private Structure Celda
            Public Texto As String
            Public Fondo As Color
        End Structure

        Private Celdas As New List(Of Celda())
        Private Anchos As New List(Of Integer)
        Private Alineaciones As New List(Of Short)
        Private Altos As New List(Of Integer) ' 0: the height the font needs
        Private mRow, mCol, mRowSel, mColSel As Integer
        Private FilaSup As Integer = FilasFijas, ColIzq As Integer = ColsFijas ' first scrolled row and column shown
        Private mRedraw As Boolean = True, Arrastrando As Boolean
        Private WithEvents BarraV As New VScrollBar
        Private WithEvents BarraH As New HScrollBar

        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        Public Event RowColChange As EventHandler
        Public Event LeaveCell As EventHandler
        Public Event MouseMoveEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseMoveEvent)
        Public Event KeyDownEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyDownEvent)
        Public Event KeyUpEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyUpEvent)

        ''' <summary>The ActiveX state the designer passes on; this grid keeps none.</summary>
        Public Property OcxState As AxHost.State
        Public Property ContainingControl As ContainerControl

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            BarraV.Dock = DockStyle.Right : BarraV.Visible = False
            BarraH.Dock = DockStyle.Bottom : BarraH.Visible = False
            Controls.Add(BarraV) : Controls.Add(BarraH)
            Cols = 2 : Rows = 2
            mRow = 1 : mCol = 1 : mRowSel = 1 : mColSel = 1
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Rows As Integer
            Get
                Return Celdas.Count
            End Get
            Set(ByVal value As Integer)
                While Celdas.Count < value
                    Celdas.Add(New Celda(Cols - 1) {})
                    Altos.Add(0)
                End While
                If Celdas.Count > value Then Celdas.RemoveRange(value, Celdas.Count - value) : Altos.RemoveRange(value, Altos.Count - value)
                Ajustar()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return Anchos.Count
            End Get
            Set(ByVal value As Integer)
                While Anchos.Count < value
                    Anchos.Add(AnchoDefecto)
                    Alineaciones.Add(MSFlexGridLib.AlignmentSettings.flexAlignGeneral)
                End While
                If Anchos.Count > value Then Anchos.RemoveRange(value, Anchos.Count - value) : Alineaciones.RemoveRange(value, Alineaciones.Count - value)
                For i As Integer = 0 To Celdas.Count - 1
                    Array.Resize(Celdas(i), value)
                Next
                Ajustar()
            End Set
        End Property

        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                MoverA(value, mCol)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                MoverA(mRow, value)
            End Set
        End Property

        ''' <summary>The selection runs from (Row, Col) to (RowSel, ColSel).</summary>
        Public Property RowSel As Integer
            Get
                Return mRowSel
            End Get
            Set(ByVal value As Integer)
                mRowSel = value : Invalidate()
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(ByVal value As Integer)
                mColSel = value : Invalidate()
            End Set
        End Property

        ''' <summary>False stops the grid from repainting while the code fills it.</summary>
        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(ByVal value As Boolean)
                mRedraw = value
                If value Then Ajustar()
            End Set
        End Property

        ''' <summary>Back colour of the current cell (Color.Empty: the grid's own).</summary>
        Public Property CellBackColor As Color
            Get
                Return Celdas(mRow)(mCol).Fondo
            End Get
            Set(ByVal value As Color)
                Celdas(mRow)(mCol).Fondo = value : Invalidate()
            End Set
        End Property

        ''' <summary>Position and width of the current cell in the grid, in twips.</summary>
        Public ReadOnly Property CellLeft As Integer
            Get
                Return Pos(mCol, ColsFijas, ColIzq, AddressOf AnchoPx) * 15
            End Get
        End Property

        Public ReadOnly Property CellTop As Integer
            Get
                Return Pos(mRow, FilasFijas, FilaSup, AddressOf AltoPx) * 15
            End Get
        End Property

        Public ReadOnly Property CellWidth As Integer
            Get
                Return Anchos(mCol)
            End Get
        End Property

        Public Function get_TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            Return Celdas(row)(col).Texto & ""
        End Function

        Public Sub set_TextMatrix(ByVal row As Integer, ByVal col As Integer, ByVal value As String)
            Celdas(row)(col).Texto = value : Invalidate()
        End Sub

        Public Function get_ColWidth(ByVal index As Integer) As Integer
            Return Anchos(index)
        End Function

        Public Sub set_ColWidth(ByVal index As Integer, ByVal value As Integer)
            Anchos(index) = value : Ajustar()
        End Sub

        Public Function get_ColAlignment(ByVal index As Integer) As Short
            Return Alineaciones(index)
        End Function

        Public Sub set_ColAlignment(ByVal index As Integer, ByVal value As Short)
            Alineaciones(index) = value : Invalidate()
        End Sub

        Public Function get_RowHeight(ByVal index As Integer) As Integer
            Return AltoPx(index) * 15
        End Function

        Public Sub set_RowHeight(ByVal index As Integer, ByVal value As Integer)
            Altos(index) = value : Ajustar()
        End Sub

        ''' <summary>Empties every cell (text and colour); rows and columns stay.</summary>
        Public Sub Clear()
            For Each fila As Celda() In Celdas
                Array.Clear(fila, 0, fila.Length)
            Next
            Invalidate()
        End Sub

        Public Sub RemoveItem(ByVal index As Integer)
            Celdas.RemoveAt(index) : Altos.RemoveAt(index)
            Ajustar()
        End Sub

        ''' <summary>
        ''' Makes (r, c) the current cell, as setting Row or Col does: LeaveCell before and RowColChange after a change,
        ''' and the selection shrinks to that cell.
        ''' </summary>
        Private Sub MoverA(ByVal r As Integer, ByVal c As Integer)
            If r < 0 OrElse r >= Rows Then Throw New ArgumentOutOfRangeException("Row", "Invalid Row value")
            If c < 0 OrElse c >= Cols Then Throw New ArgumentOutOfRangeException("Col", "Invalid Col value")
            Dim Cambia As Boolean = r <> mRow OrElse c <> mCol
            If Cambia Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
            mRow = r : mCol = c : mRowSel = r : mColSel = c
            FilaSup = Primera(mRow, FilaSup, FilasFijas, AltoUtil(), AddressOf AltoPx)
            ColIzq = Primera(mCol, ColIzq, ColsFijas, AnchoUtil(), AddressOf AnchoPx)
            If BarraV.Value <> FilaSup AndAlso FilaSup <= BarraV.Maximum Then BarraV.Value = FilaSup
            If BarraH.Value <> ColIzq AndAlso ColIzq <= BarraH.Maximum Then BarraH.Value = ColIzq
            Invalidate()
            If Cambia Then RaiseEvent RowColChange(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Keeps the current cell and the scroll inside the grid and shows the scroll bars the cells need.</summary>
        Private Sub Ajustar()
            mRow = Math.Max(0, Math.Min(mRow, Rows - 1)) : mRowSel = Math.Max(0, Math.Min(mRowSel, Rows - 1))
            mCol = Math.Max(0, Math.Min(mCol, Cols - 1)) : mColSel = Math.Max(0, Math.Min(mColSel, Cols - 1))
            FilaSup = Math.Max(FilasFijas, Math.Min(FilaSup, Rows - 1))
            ColIzq = Math.Max(ColsFijas, Math.Min(ColIzq, Cols - 1))
            BarraV.Visible = Pos(Rows, 0, 0, AddressOf AltoPx) > ClientSize.Height
            BarraH.Visible = Pos(Cols, 0, 0, AddressOf AnchoPx) > ClientSize.Width
            BarraV.Minimum = FilasFijas : BarraV.Maximum = Math.Max(FilasFijas, Rows - 1) : BarraV.LargeChange = 1 : BarraV.Value = FilaSup
            BarraH.Minimum = ColsFijas : BarraH.Maximum = Math.Max(ColsFijas, Cols - 1) : BarraH.LargeChange = 1 : BarraH.Value = ColIzq
            Invalidate()
        End Sub

        Private Function AnchoPx(ByVal c As Integer) As Integer
            Return Anchos(c) \ 15
        End Function

        Private Function AltoPx(ByVal r As Integer) As Integer
            Return If(Altos(r) > 0, Altos(r) \ 15, Font.Height + 4)
        End Function

        Private Function AltoUtil() As Integer
            Return ClientSize.Height - If(BarraH.Visible, BarraH.Height, 0)
        End Function

        Private Function AnchoUtil() As Integer
            Return ClientSize.Width - If(BarraV.Visible, BarraV.Width, 0)
        End Function

        ''' <summary>Offset in pixels of row (or column) n as shown: the fixed ones, then those from the first scrolled one.</summary>
        Private Function Pos(ByVal n As Integer, ByVal fijas As Integer, ByVal primera As Integer, ByVal tam As Func(Of Integer, Integer)) As Integer
            Dim p As Integer = 0
            For i As Integer = 0 To n - 1
                If i < fijas OrElse i >= primera Then p += tam(i)
            Next
            Return p
        End Function

        ''' <summary>Row (or column) shown at offset p, or -1.</summary>
        Private Function Indice(ByVal p As Integer, ByVal total As Integer, ByVal fijas As Integer, ByVal primera As Integer, ByVal tam As Func(Of Integer, Integer)) As Integer
            Dim fin As Integer = 0
            For i As Integer = 0 To total - 1
                If i < fijas OrElse i >= primera Then
                    fin += tam(i)
                    If p < fin Then Return i
                End If
            Next
            Return -1
        End Function

        ''' <summary>First scrolled row (or column) that keeps n in sight, moving as little as it can from the present one.</summary>
        Private Function Primera(ByVal n As Integer, ByVal ahora As Integer, ByVal fijas As Integer, ByVal disponible As Integer, ByVal tam As Func(Of Integer, Integer)) As Integer
            If n < fijas Then Return ahora
            If n < ahora Then Return n
            disponible -= Pos(fijas, 0, 0, tam)
            Dim s As Integer = n, ocupado As Integer = tam(n)
            While s > fijas AndAlso ocupado + tam(s - 1) <= disponible
                s -= 1 : ocupado += tam(s)
            End While
            Return Math.Max(ahora, s)
        End Function

        Private Sub BarraV_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BarraV.ValueChanged
            FilaSup = BarraV.Value : Invalidate()
        End Sub

        Private Sub BarraH_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BarraH.ValueChanged
            ColIzq = BarraH.Value : Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Ajustar()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If Not mRedraw Then Exit Sub
            Dim g As Graphics = e.Graphics
            Dim r1 As Integer = Math.Min(mRow, mRowSel), r2 As Integer = Math.Max(mRow, mRowSel)
            Dim c1 As Integer = Math.Min(mCol, mColSel), c2 As Integer = Math.Max(mCol, mColSel)
            g.Clear(SystemColors.AppWorkspace)
            Dim y As Integer = 0
            For r As Integer = 0 To Rows - 1
                If y >= Height Then Exit For
                If r >= FilasFijas AndAlso r < FilaSup Then Continue For
                Dim x As Integer = 0
                For c As Integer = 0 To Cols - 1
                    If x >= Width Then Exit For
                    If (c >= ColsFijas AndAlso c < ColIzq) OrElse AnchoPx(c) = 0 Then Continue For
                    Dim Caja As New Rectangle(x, y, AnchoPx(c), AltoPx(r))
                    Dim Fija As Boolean = r < FilasFijas OrElse c < ColsFijas
                    ' The selection is highlighted; the current cell in it keeps its colour and shows a focus frame.
                    Dim Marcada As Boolean = Not Fija AndAlso r >= r1 AndAlso r <= r2 AndAlso c >= c1 AndAlso c <= c2 AndAlso Not (r = mRow AndAlso c = mCol)
                    Dim Fondo As Color = Celdas(r)(c).Fondo
                    If Fondo.IsEmpty Then Fondo = If(Fija, SystemColors.Control, BackColor)
                    Using b As New SolidBrush(If(Marcada, SystemColors.Highlight, Fondo))
                        g.FillRectangle(b, Caja)
                    End Using
                    Dim Linea As Pen = If(Fija, SystemPens.ControlDark, Pens.LightGray)
                    g.DrawLine(Linea, Caja.Right - 1, Caja.Top, Caja.Right - 1, Caja.Bottom - 1)
                    g.DrawLine(Linea, Caja.Left, Caja.Bottom - 1, Caja.Right - 1, Caja.Bottom - 1)
                    Dim Texto As String = Celdas(r)(c).Texto & ""
                    Dim Alin As Integer = Alineaciones(c)
                    If Alin = MSFlexGridLib.AlignmentSettings.flexAlignGeneral Then Alin = If(IsNumeric(Texto), 7, 1) ' numbers right, text left
                    Dim Formato As TextFormatFlags = TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine Or
                        {TextFormatFlags.Left, TextFormatFlags.HorizontalCenter, TextFormatFlags.Right}(Alin \ 3) Or
                        {TextFormatFlags.Top, TextFormatFlags.VerticalCenter, TextFormatFlags.Bottom}(Alin Mod 3)
                    TextRenderer.DrawText(g, Texto, Font, Rectangle.Inflate(Caja, -2, 0), If(Marcada, SystemColors.HighlightText, ForeColor), Formato)
                    If r = mRow AndAlso c = mCol AndAlso Not Fija Then ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(Caja, -1, -1))
                    x += Caja.Width
                Next
                y += AltoPx(r)
            Next
        End Sub

        ''' <summary>A click picks the cell under the mouse; on the fixed column it picks the whole row, on the fixed row the column.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim r As Integer = Indice(e.Y, Rows, FilasFijas, FilaSup, AddressOf AltoPx)
            Dim c As Integer = Indice(e.X, Cols, ColsFijas, ColIzq, AddressOf AnchoPx)
            If e.Button <> MouseButtons.Left OrElse r < 0 OrElse c < 0 OrElse Rows <= FilasFijas OrElse Cols <= ColsFijas Then Exit Sub
            Arrastrando = True
            MoverA(Math.Max(r, FilasFijas), Math.Max(c, ColsFijas))
            If c < ColsFijas Then mColSel = Cols - 1
            If r < FilasFijas Then mRowSel = Rows - 1
        End Sub

        ''' <summary>Dragging with the left button stretches the selection.</summary>
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Arrastrando Then
                Dim r As Integer = Indice(e.Y, Rows, FilasFijas, FilaSup, AddressOf AltoPx)
                Dim c As Integer = Indice(e.X, Cols, ColsFijas, ColIzq, AddressOf AnchoPx)
                If r >= FilasFijas Then mRowSel = r
                If c >= ColsFijas Then mColSel = c
                Invalidate()
            End If
            Dim Boton As Short = 0
            If (e.Button And MouseButtons.Left) <> 0 Then Boton = Boton Or 1S
            If (e.Button And MouseButtons.Right) <> 0 Then Boton = Boton Or 2S
            If (e.Button And MouseButtons.Middle) <> 0 Then Boton = Boton Or 4S
            RaiseEvent MouseMoveEvent(Me, New DMSFlexGridEvents_MouseMoveEvent(Boton, Mayus(ModifierKeys), e.X * 15, e.Y * 15))
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Arrastrando = False
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent ClickEvent(Me, e)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>KeyDownEvent first (a handler may set keyCode to 0), then the arrows and page keys move the current cell.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim Args As New DMSFlexGridEvents_KeyDownEvent(CShort(e.KeyCode), Mayus(e.Modifiers))
            RaiseEvent KeyDownEvent(Me, Args)
            If Rows <= FilasFijas OrElse Cols <= ColsFijas Then Exit Sub
            Dim r As Integer = mRow, c As Integer = mCol
            Dim Pagina As Integer = Math.Max(1, AltoUtil() \ AltoPx(0) - FilasFijas)
            Select Case Args.keyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= Pagina
                Case Keys.PageDown : r += Pagina
                Case Else : Exit Sub
            End Select
            MoverA(Math.Max(FilasFijas, Math.Min(r, Rows - 1)), Math.Max(ColsFijas, Math.Min(c, Cols - 1)))
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            RaiseEvent KeyUpEvent(Me, New DMSFlexGridEvents_KeyUpEvent(CShort(e.KeyCode), Mayus(e.Modifiers)))
        End Sub

        ''' <summary>Shift 1, Ctrl 2, Alt 4, as the control's events give them.</summary>
        Private Shared Function Mayus(ByVal k As Keys) As Short
            Return CShort(If((k And Keys.Shift) <> 0, 1, 0) Or If((k And Keys.Control) <> 0, 2, 0) Or If((k And Keys.Alt) <> 0, 4, 0))
        End Function
    End Class

    ''' <summary>The ActiveX grid as the forms declare it, with its parameterized properties.</summary>
    Public Class AxMSFlexGrid
        Inherits AxMSFlexGridBase

        Public Shadows Property TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            Get
                Return MyBase.get_TextMatrix(row, col)
            End Get
            Set(ByVal value As String)
                MyBase.set_TextMatrix(row, col, value)
            End Set
        End Property

        ''' <summary>Width of a column in twips.</summary>
        Public Shadows Property ColWidth(ByVal index As Integer) As Integer
            Get
                Return MyBase.get_ColWidth(index)
            End Get
            Set(ByVal value As Integer)
                MyBase.set_ColWidth(index, value)
            End Set
        End Property

        ''' <summary>An MSFlexGridLib.AlignmentSettings value.</summary>
        Public Shadows Property ColAlignment(ByVal index As Integer) As Short
            Get
                Return MyBase.get_ColAlignment(index)
            End Get
            Set(ByVal value As Short)
                MyBase.set_ColAlignment(index, value)
            End Set
        End Property

        ''' <summary>Height of a row in twips.</summary>
        Public Shadows Property RowHeight(ByVal index As Integer) As Integer
            Get
                Return MyBase.get_RowHeight(index)
            End Get
            Set(ByVal value As Integer)
                MyBase.set_RowHeight(index, value)
            End Set
        End Property
    End Class
End Namespace
