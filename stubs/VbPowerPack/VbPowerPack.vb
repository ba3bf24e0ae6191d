' Stands in for VbPowerPack.dll (the 2005 "VB Power Pack" control set): BlendPanel, BlendFill, ImageButton and
' NotificationWindow with the members the code uses, as plain Windows Forms controls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace VbPowerPack

    Public Enum BlendStyle
        Vertical
        trnsparent_background
    End Enum

    Public Enum ImageButtonSizeMode
        Normal
        StretchImage
    End Enum

    Public Enum NotificationShowStyle
        AllAtOnce
        DropDown
    End Enum

    Public Enum NotificationClosedReason
        TimedOut
        CloseClicked
        Clicked
        ClickThrough
    End Enum

    ''' <summary>A gradient from one colour at the top to another at the bottom, or none (trnsparent_background).</summary>
    Public Class BlendFill
        Private ReadOnly Estilo As BlendStyle, Inicio As Color, Fin As Color

        Public Sub New(ByVal style As BlendStyle, ByVal startColor As Color, ByVal finishColor As Color)
            Estilo = style : Inicio = startColor : Fin = finishColor
        End Sub

        Friend Sub Pintar(ByVal g As Graphics, ByVal r As Rectangle)
            If Estilo = BlendStyle.trnsparent_background OrElse r.Width <= 0 OrElse r.Height <= 0 Then Exit Sub
            Using b As New LinearGradientBrush(r, Inicio, Fin, LinearGradientMode.Vertical)
                g.FillRectangle(b, r)
            End Using
        End Sub
    End Class

    ''' <summary>A panel painted with its Blend.</summary>
    Public Class BlendPanel
        Inherits Panel

        Public Property Blend As BlendFill

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If Blend IsNot Nothing Then Blend.Pintar(e.Graphics, ClientRectangle)
        End Sub
    End Class

    ''' <summary>
    ''' A button drawn with NormalImage, HoverImage while the mouse is over it and PressedImage while it is held down,
    ''' and its Text. Clicking it gives its form the button's DialogResult, as a Button does.
    ''' </summary>
    Public Class ImageButton
        Inherits Control

        Private Encima, Pulsado As Boolean
        Public Property NormalImage As Image
        Public Property HoverImage As Image
        Public Property PressedImage As Image
        Public Property SizeMode As ImageButtonSizeMode
        Public Property TextAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property DialogResult As DialogResult

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim Imagen As Image = NormalImage
            If Encima AndAlso HoverImage IsNot Nothing Then Imagen = HoverImage
            If Pulsado AndAlso PressedImage IsNot Nothing Then Imagen = PressedImage
            If Imagen IsNot Nothing Then
                If SizeMode = ImageButtonSizeMode.StretchImage Then
                    e.Graphics.DrawImage(Imagen, ClientRectangle)
                Else
                    e.Graphics.DrawImage(Imagen, (Width - Imagen.Width) \ 2, (Height - Imagen.Height) \ 2, Imagen.Width, Imagen.Height)
                End If
            End If
            ' ContentAlignment: bits 0x111 left, 0x222 centre, 0x444 right columns; 0x7 top, 0x70 middle, 0x700 bottom rows.
            Dim a As Integer = TextAlign
            Dim f As TextFormatFlags = TextFormatFlags.WordBreak
            If (a And &H222) <> 0 Then f = f Or TextFormatFlags.HorizontalCenter
            If (a And &H444) <> 0 Then f = f Or TextFormatFlags.Right
            If (a And &H70) <> 0 Then f = f Or TextFormatFlags.VerticalCenter
            If (a And &H700) <> 0 Then f = f Or TextFormatFlags.Bottom
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, f)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            Encima = True : Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            Encima = False : Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then Pulsado = True : Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            Pulsado = False : Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If DialogResult <> DialogResult.None AndAlso FindForm() IsNot Nothing Then FindForm().DialogResult = DialogResult
            MyBase.OnClick(e)
        End Sub
    End Class

    Public Class NotificationClosedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Reason As NotificationClosedReason

        Public Sub New(ByVal reason As NotificationClosedReason)
            Me.Reason = reason
        End Sub
    End Class

    ''' <summary>
    ''' Notify shows a small window with the text in the bottom right corner of the screen for DefaultTimeout
    ''' milliseconds (ShowStyle DropDown unrolls it, AllAtOnce shows it whole). When it goes, Closed says why: it timed
    ''' out, its close button or the window was clicked, or its text, shown as a link (TextIsHyperLink), was clicked.
    ''' </summary>
    Public Class NotificationWindow
        Inherits Component

        Public Property Blend As BlendFill
        Public Property CloseButton As Boolean
        Public Property DefaultText As String
        Public Property DefaultTimeout As Integer = 5000
        Public Property Font As Font = Control.DefaultFont
        Public Property ForeColor As Color = SystemColors.ControlText
        Public Property RightToLeft As RightToLeft
        Public Property ShowStyle As NotificationShowStyle
        Public Property TextIsHyperLink As Boolean
        Public Property CornerImage As Image

        Public Event Closed(ByVal sender As Object, ByVal e As NotificationClosedEventArgs)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub Notify(ByVal text As String)
            Dim v As New Ventana(Me, text)
            v.Show()
        End Sub

        Private Sub AlCerrar(ByVal motivo As NotificationClosedReason)
            RaiseEvent Closed(Me, New NotificationClosedEventArgs(motivo))
        End Sub

        Private Class Ventana
            Inherits Form

            Private Const Ancho As Integer = 220, AltoFinal As Integer = 110
            Private ReadOnly Aviso As NotificationWindow, Texto As String, FuenteTexto As Font
            Private ReadOnly CajaCerrar As New Rectangle(Ancho - 18, 2, 16, 16)
            Private ReadOnly CajaTexto As Rectangle
            Private WithEvents Reloj As New Timer
            Private Motivo As NotificationClosedReason = NotificationClosedReason.TimedOut

            Public Sub New(ByVal aviso As NotificationWindow, ByVal texto As String)
                Me.Aviso = aviso : Me.Texto = texto
                FormBorderStyle = FormBorderStyle.None : ShowInTaskbar = False : TopMost = True
                StartPosition = FormStartPosition.Manual
                BackColor = SystemColors.Window : ForeColor = aviso.ForeColor : RightToLeft = aviso.RightToLeft
                FuenteTexto = If(aviso.TextIsHyperLink, New Font(aviso.Font, FontStyle.Underline), aviso.Font)
                Dim Zona As New Rectangle(8, 20, Ancho - 16, AltoFinal - 28)
                Dim Medida As Size = TextRenderer.MeasureText(texto, FuenteTexto, Zona.Size, TextFormatFlags.WordBreak)
                CajaTexto = New Rectangle(Zona.X + Math.Max(0, (Zona.Width - Medida.Width) \ 2), Zona.Y, Math.Min(Zona.Width, Medida.Width), Math.Min(Zona.Height, Medida.Height))
                Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
                Bounds = New Rectangle(Area.Right - Ancho - 2, Area.Bottom - AltoFinal - 2, Ancho, If(aviso.ShowStyle = NotificationShowStyle.DropDown, 10, AltoFinal))
                Reloj.Interval = If(Height < AltoFinal, 15, Math.Max(1, aviso.DefaultTimeout))
                Reloj.Start()
            End Sub

            Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
                Get
                    Return True
                End Get
            End Property

            ''' <summary>Unrolls the window step by step (DropDown), then closes it when the time is up.</summary>
            Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
                If Height < AltoFinal Then
                    Height = Math.Min(AltoFinal, Height + 10)
                    If Height = AltoFinal Then Reloj.Interval = Math.Max(1, Aviso.DefaultTimeout)
                Else
                    Close()
                End If
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                If Aviso.Blend IsNot Nothing Then Aviso.Blend.Pintar(e.Graphics, New Rectangle(0, 0, Ancho, AltoFinal))
                ControlPaint.DrawBorder(e.Graphics, New Rectangle(0, 0, Ancho, AltoFinal), SystemColors.WindowFrame, ButtonBorderStyle.Solid)
                If Aviso.CornerImage IsNot Nothing Then e.Graphics.DrawImage(Aviso.CornerImage, 3, 3, Aviso.CornerImage.Width, Aviso.CornerImage.Height)
                If Aviso.CloseButton Then TextRenderer.DrawText(e.Graphics, "x", Aviso.Font, CajaCerrar, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                TextRenderer.DrawText(e.Graphics, Texto, FuenteTexto, CajaTexto, If(Aviso.TextIsHyperLink, Color.Blue, ForeColor), TextFormatFlags.WordBreak Or TextFormatFlags.HorizontalCenter)
            End Sub

            Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
                MyBase.OnMouseClick(e)
                If Aviso.CloseButton AndAlso CajaCerrar.Contains(e.Location) Then
                    Motivo = NotificationClosedReason.CloseClicked
                ElseIf Aviso.TextIsHyperLink AndAlso CajaTexto.Contains(e.Location) Then
                    Motivo = NotificationClosedReason.ClickThrough
                Else
                    Motivo = NotificationClosedReason.Clicked
                End If
                Close()
            End Sub

            Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
                Reloj.Dispose()
                MyBase.OnFormClosed(e)
                Aviso.AlCerrar(Motivo)
            End Sub
        End Class
    End Class
End Namespace
