''' <summary>
''' A wall drawn as a coloured PictureBox on the tables panel, which can be dragged, resized,
''' rotated, recoloured or deleted. The constructor sizes and colours the box, builds its context
''' menu, adds it to the panel and registers the wall in the ArrayDecoracion list. Editar gives the
''' box a sizing frame and wires the drag handlers. DejarDeEditar removes the frame and swaps those
''' handlers for a click handler that toggles a RoyalBlue highlight.
''' </summary>
Public Class Muro
    Public posicion As Point
    Public DecoracionFinal As New PictureBox
    Public ctxMenu As New ContextMenuStrip
    Public PanelDeMesas As Panel
    ''' <summary>
    ''' Flipped on every rotarImagen call and reported by consultarRotada.
    ''' </summary>
    Public DecoracionRotada As Boolean = False
    Public listaDecoracion As ArrayDecoracion
    Public tamano As Size
    Public etiqueta As Label
    Public visible As Boolean
    ''' <summary>
    ''' Spanish colour name that the constructor and Funciones2 keep in step with BackColor. It
    ''' stays Nothing if the constructor gets a colour other than the five listed, and the selection
    ''' highlight never changes it.
    ''' </summary>
    Public colorMuro As String
    ''' <summary>
    ''' Not assigned in this class; Funciones uses it as the key of the row deleted from the muros
    ''' table.
    ''' </summary>
    Public cdMuro As String
    Private ItemCtx As ToolStripMenuItem
    ''' <summary>
    ''' BackColor saved by Control_MouseDown2 when it highlights the box, so the next left click can
    ''' put it back.
    ''' </summary>
    Private colorAntesSeleccion As Color


    ''' <summary>
    ''' Cursor offset inside the control at the last mouse-down; Control_MouseMove subtracts it so
    ''' the box keeps the same grip point while dragged.
    ''' </summary>
    Protected DX As Integer
    Protected DY As Integer

    ' Styles constants.
    Private Const GWL_STYLE As Integer = (-16)
    ' Window sizing constants (for GWL_STYLE).
    Private Const WS_THICKFRAME As Integer = &H40000
    ' SetWindowPos flags.
    Private Const SWP_DRAWFRAME As Integer = &H20
    Private Const SWP_NOMOVE As Integer = &H2
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOZORDER As Integer = &H4

    ' Use these functions to hide or show the window's frame.
    Protected Declare Function GetWindowLong Lib "user32" _
        Alias "GetWindowLongA" (ByVal hwnd As Integer, _
        ByVal nIndex As Integer) As Integer

    Protected Declare Function SetWindowLong Lib "user32" _
        Alias "SetWindowLongA" (ByVal hwnd As Integer, _
        ByVal nIndex As Integer, _
        ByVal dwNewLong As Integer) As Integer

    Protected Declare Function SetWindowPos Lib "user32" _
        (ByVal hwnd As Integer, _
         ByVal hWndInsertAfter As Integer, _
         ByVal X As Integer, _
         ByVal Y As Integer, _
         ByVal cX As Integer, _
         ByVal cY As Integer, _
         ByVal wFlags As Integer) As Integer

    Const TIPO As String = "Muro"

    ''' <summary>
    ''' Nothing shows until the last steps, which add the box to PanelDeMesas and the wall to
    ''' listaDecoracion, so every new Muro ends up in both.
    ''' </summary>
    Public Sub New(ByVal pos As Point, ByVal indicePanelMesa As Panel, ByVal lista As ArrayDecoracion, ByVal rotada As Boolean, _
                   ByVal tamanyo As Size, ByVal color As Color)

        DecoracionFinal.Size = tamanyo
        DecoracionFinal.BackColor = color
        DecoracionFinal.Location = pos
        posicion = pos
        ' Maps the five menu colours to their names, e.g. Color.Red gives "Rojo"; any other colour
        ' leaves colorMuro unset.
        Select Case color
            Case Color.Black
                colorMuro = "Negro"
            Case Color.White
                colorMuro = "Blanco"
            Case Color.Green
                colorMuro = "Verde"
            Case Color.Yellow
                colorMuro = "Amarillo"
            Case Color.Red
                colorMuro = "Rojo"
        End Select

        ' Funciones and Funciones2 match on each item's Text, not on the Name set here.
        ctxMenu = New ContextMenuStrip
        ctxMenu.Items.Add("Rotar Imagen").Name = "Rotar"
        ctxMenu.Items.Add("Eliminar").Name = "Eliminar"
        ItemCtx = ctxMenu.Items.Add("Color")
        ItemCtx.Name = "Color"

        ItemCtx.DropDownItems.Add("Negro")
        ItemCtx.DropDownItems.Add("Rojo")
        ItemCtx.DropDownItems.Add("Verde")
        ItemCtx.DropDownItems.Add("Amarillo")
        ItemCtx.DropDownItems.Add("Blanco")

        DecoracionFinal.ContextMenuStrip = ctxMenu
        AddHandler ctxMenu.ItemClicked, AddressOf Funciones
        AddHandler ItemCtx.DropDownItemClicked, AddressOf Funciones2

        ' The size is swapped here and swapped back by rotarImagen, so a rotated wall keeps
        ' tamanyo: 100x20 becomes 20x100, then 100x20 again with DecoracionRotada True. Only this
        ' branch sets tamano; otherwise it stays empty until a resize or rotation.
        If rotada = True Then
            DecoracionFinal.Size = New Size(tamanyo.Height, tamanyo.Width)
            rotarImagen()
        Else
            DecoracionFinal.Size = tamanyo
        End If


        PanelDeMesas = indicePanelMesa
        PanelDeMesas.Controls.Add(DecoracionFinal)
        listaDecoracion = lista
        listaDecoracion.anadirMesa(Me)

    End Sub

    ''' <summary>
    ''' Either branch swaps width and height, stores the result in tamano and flips
    ''' DecoracionRotada: 100x20 becomes 20x100, and a second call gives 100x20 again.
    ''' </summary>
    Public Sub rotarImagen()
        Dim anchuraMesa As Integer = DecoracionFinal.Width
        Dim alturaMesa As Integer = DecoracionFinal.Height
        If DecoracionRotada = False Then
            tamano = New Size(alturaMesa, anchuraMesa)
            DecoracionFinal.Size = tamano
        Else
            tamano = New Size(alturaMesa, anchuraMesa)
            DecoracionFinal.Size = tamano
        End If
        DecoracionRotada = Not DecoracionRotada
    End Sub
    Public Sub Funciones(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

        Select Case e.ClickedItem.Text
            Case "Rotar Imagen"
                rotarImagen()
            Case "Copiar"
                Dim NuevaDecoracion As New Muro(posicion, PanelDeMesas, listaDecoracion, DecoracionRotada, tamano, Color.Black)
                NuevaDecoracion.DecoracionFinal.BringToFront()
            Case "Eliminar"
                ' Only a Yes removes the wall from the list, the panel and the database; the SQL
                ' doubles any single quote in cdMuro so it stays inside the string literal.
                If (MsgBox("Seguro que desea eliminar el muro?", MsgBoxStyle.YesNo)) = MsgBoxResult.Yes Then
                    listaDecoracion.quitarMesa(Me)
                    PanelDeMesas.Controls.Remove(DecoracionFinal)
                    ModuloComun.EjecutaSQL("Delete from muros where cdMuro='" & Replace(cdMuro, "'", "''") & "'", True)
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Picking a colour while the box is highlighted replaces the RoyalBlue, so the next left click
    ''' saves the new colour instead of restoring the old one.
    ''' </summary>
    Public Sub Funciones2(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)


        Select Case e.ClickedItem.Text
            Case "Negro"
                DecoracionFinal.BackColor = Color.Black
                colorMuro = "Negro"
            Case "Blanco"
                DecoracionFinal.BackColor = Color.White
                colorMuro = "Blanco"
            Case "Rojo"
                DecoracionFinal.BackColor = Color.Red
                colorMuro = "Rojo"
            Case "Verde"
                DecoracionFinal.BackColor = Color.Green
                colorMuro = "Verde"
            Case "Amarillo"
                DecoracionFinal.BackColor = Color.Yellow
                colorMuro = "Amarillo"
        End Select


    End Sub

    Public Function consultarRotada() As Boolean
        consultarRotada = DecoracionRotada
    End Function
    Public Function consultarTipo() As String
        consultarTipo = TIPO
    End Function


    ''' <summary>
    ''' Removing first keeps repeated calls from stacking duplicate handlers, since RemoveHandler
    ''' ignores a delegate that is not attached. It also detaches Control_MouseDown2, so in edit
    ''' mode a click drags instead of toggling the highlight.
    ''' </summary>
    Public Sub AsignarEventos(ByVal elControl As Control)

        If elControl.Name <> "cmdSalir" Then
            RemoveHandler elControl.MouseDown, AddressOf Me.Control_MouseDown
            RemoveHandler elControl.MouseMove, AddressOf Me.Control_MouseMove
            RemoveHandler elControl.MouseEnter, AddressOf Me.Control_MouseEnter
            RemoveHandler elControl.Resize, AddressOf Me.MesaFinal_Resize
            RemoveHandler elControl.MouseDown, AddressOf Me.Control_MouseDown2

        End If

        If elControl.Name <> "cmdSalir" Then
            AddHandler elControl.MouseDown, AddressOf Me.Control_MouseDown
            AddHandler elControl.MouseMove, AddressOf Me.Control_MouseMove
            AddHandler elControl.MouseEnter, AddressOf Me.Control_MouseEnter
            AddHandler elControl.Resize, AddressOf Me.MesaFinal_Resize
        End If


    End Sub
    ''' <summary>
    ''' Control_MouseDown2 is added without a prior remove, so each call attaches one more copy and
    ''' each AsignarEventos call removes one.
    ''' </summary>
    Public Sub QuitarEventos(ByVal elControl As Control)

        If elControl.Name <> "cmdSalir" Then
            RemoveHandler elControl.MouseDown, AddressOf Me.Control_MouseDown
            RemoveHandler elControl.MouseMove, AddressOf Me.Control_MouseMove
            RemoveHandler elControl.MouseEnter, AddressOf Me.Control_MouseEnter
            RemoveHandler elControl.Resize, AddressOf Me.MesaFinal_Resize
            AddHandler elControl.MouseDown, AddressOf Me.Control_MouseDown2
        End If


    End Sub


    ''' <summary>
    ''' Copies both size and location, because resizing from the top or left edge of the frame also
    ''' moves the box.
    ''' </summary>
    Protected Sub MesaFinal_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.tamano = DecoracionFinal.Size
        Dim p As New Point( _
           Me.DecoracionFinal.Location.X, _
           Me.DecoracionFinal.Location.Y)
        posicion = p

    End Sub


    ''' <summary>
    ''' A right click only records the grip point, so opening the context menu does not raise the
    ''' box above the others.
    ''' </summary>
    Protected Sub Control_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        DX = e.X
        DY = e.Y

        If e.Button <> MouseButtons.Right Then
            CType(sender, Control).BringToFront()
        End If

    End Sub
    Protected Sub Control_MouseDown2(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        DX = e.X
        DY = e.Y

        'Si se ha pulsado el botón izquierdo 
        If e.Button = MouseButtons.Left Then
            ' Deselecting restores the colour the wall had before it was selected. colorMuro is
            ' never changed by this toggle.
            If DecoracionFinal.BackColor = Color.RoyalBlue Then
                DecoracionFinal.BackColor = colorAntesSeleccion
            Else
                colorAntesSeleccion = DecoracionFinal.BackColor
                DecoracionFinal.BackColor = Color.RoyalBlue
            End If


        End If
    End Sub

    ''' <summary>
    ''' Moves the box by how far the cursor drifted from its grip point: at Left 50 with DX 10, e.X
    ''' 15 gives Left 55. posicion is computed first from the same, still unmoved, Left and Top.
    ''' </summary>
    Protected Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            Dim p As New Point( _
                e.X + CType(sender, Control).Left - DX, _
                 e.Y + CType(sender, Control).Top - DY)
            posicion = p
            CType(sender, Control).Left = e.X + CType(sender, Control).Left - DX
            CType(sender, Control).Top = e.Y + CType(sender, Control).Top - DY
        End If

    End Sub

    Protected Sub Control_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Or sets the sizing bit, so a second call leaves the frame on. SWP_NOZORDER makes
    ''' SetWindowPos ignore the panel handle passed as insert-after, so only the frame is redrawn.
    ''' </summary>
    Public Sub Editar()
        Dim style As Integer

        ' Get the existing window style.
        style = GetWindowLong(DecoracionFinal.Handle.ToInt32, GWL_STYLE)

        ' Turn on the window sizing style.
        style = style Or WS_THICKFRAME

        ' Make the window display the new style.
        SetWindowLong(DecoracionFinal.Handle.ToInt32, GWL_STYLE, style)

        ' Make the window display itself with the new style.
        SetWindowPos(DecoracionFinal.Handle.ToInt32, PanelDeMesas.Handle.ToInt32, 0, 0, 0, 0, _
            SWP_DRAWFRAME Or SWP_NOMOVE Or SWP_NOSIZE Or _
            SWP_NOZORDER)

        AsignarEventos(DecoracionFinal)

    End Sub

    ''' <summary>
    ''' Xor flips the sizing bit rather than clearing it, so this removes the frame only when Editar
    ''' set it; on a box without the frame it adds one.
    ''' </summary>
    Public Sub DejarDeEditar()
        ' Remove the window's border and resizing handles.
        Dim style As Integer

        ' Get the existing window style.
        style = GetWindowLong(DecoracionFinal.Handle.ToInt32, GWL_STYLE)

        ' Toggle the window sizing style.
        style = style Xor WS_THICKFRAME

        ' Make the window display the new style.
        SetWindowLong(DecoracionFinal.Handle.ToInt32, GWL_STYLE, style)

        ' Make the window display itself with the new style.
        SetWindowPos(DecoracionFinal.Handle.ToInt32, PanelDeMesas.Handle.ToInt32, 0, 0, 0, 0, _
            SWP_DRAWFRAME Or SWP_NOMOVE Or SWP_NOSIZE Or _
            SWP_NOZORDER)

        QuitarEventos(DecoracionFinal)


    End Sub

End Class
