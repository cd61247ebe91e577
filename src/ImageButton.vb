Imports System.Drawing.Imaging

Public Class ImageButton : Inherits Control

#Region "Declaraciones"

#Region "Declaraciones Dim"

    ''' <summary>
    ''' Shown while the control is enabled. _ImageDisable is shown while it is disabled. Either one
    ''' may be Nothing, and then no image is drawn in that state.
    ''' </summary>
    Private _ImageEnable As Image
    Private _ImageDisable As Image
    ''' <summary>
    ''' Set on mouse down or on an Enter key press, and cleared on the matching release. While it is
    ''' set, the face, image and caption are all drawn one pixel down and to the right.
    ''' </summary>
    Private _BPushed As Boolean = False
    ''' <summary>
    ''' Kept between paints so a new bitmap is not made each time. OnPaint disposes it and makes a
    ''' new one whenever ClientSize changes.
    ''' </summary>
    Private _bmpOffscreen As Bitmap

    Private _Caption As String
    ''' <summary>
    ''' Holds an Align value as Int16. A value outside 0 to 8 matches no case in OnPaint, so the
    ''' image is drawn at 0,0.
    ''' </summary>
    Private _ImageAlign As Int16
    Private _TextAlign As Int16

    Private _Border As Boolean

#End Region

    ''' <summary>
    ''' The nine positions run row by row, top to bottom, and left to right within each row, so
    ''' TopLeft is 0 and BottomRight is 8.
    ''' </summary>
    Enum Align As Integer
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

#Region "Declaraciones Pub"
    ''' <summary>
    ''' Scale applied to the image's pixel size when it is placed and drawn. The resource
    ''' constructor lowers it until the image fits.
    ''' </summary>
    Public zoom As Double = 1
    Public fuente As Font

#End Region

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Gives a 24x24 control with no images and no caption. The image is placed top center and the
    ''' caption bottom center in a bold 8-point sans-serif font.
    ''' </summary>
    Public Sub New()
        Size = New Size(24, 24)
        _ImageAlign = Align.TopCenter
        _TextAlign = Align.BottomCenter
        fuente = New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold)
        _Border = False
    End Sub

    ''' <summary>
    ''' The two image strings are manifest resource names in the executing assembly and must match
    ''' embedded resource names exactly. Size and font are set before the sizing loop because the
    ''' loop reads Height, Width and fuente.
    ''' </summary>
    Public Sub New(ByVal _size As Size, ByVal _location As Point, ByVal _text As String, ByVal _border As Boolean, ByVal _font As Font, ByVal _imgEnabled As String, ByVal _imgDisabled As String)
        Me.Size = _size
        Me.Location = _location
        Me.Caption = _text
        Me._Border = _border
        Me.fuente = _font
        Me.ImageEnable = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(_imgEnabled))
        Me.imageDisable = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(_imgDisabled))

        ' Shrinks zoom in steps of 1/16 until a 10% top margin, the font size and the scaled image
        ' height together fit in Height, and the scaled image height also fits in Width. For
        ' example, with Height 60, a font size of 8 and a 64-pixel image: at zoom 0.75 the sum is
        ' 6+8+48=62, which is too big; at 0.6875 it is 6+8+44=58, so the loop stops there.
        While (Me.Height * 0.1) + fuente.Size + ImageEnable.Height * zoom > Me.Height Or ImageEnable.Height * zoom > Me.Width
            zoom -= 0.0625
        End While

        Me._ImageAlign = Align.TopCenter
        Me._TextAlign = Align.BottomCenter
    End Sub

#End Region

#Region "DibujadoVirtual"

    ''' <summary>
    ''' Draws everything into _bmpOffscreen and then copies it to the screen with one DrawImage
    ''' call. Together with the empty OnPaintBackground, this keeps the control from flickering. Any
    ''' exception is only written to debug output, so a failed paint leaves the old pixels in place.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Try

            If _bmpOffscreen IsNot Nothing AndAlso _bmpOffscreen.Size <> Me.ClientSize Then
                _bmpOffscreen.Dispose()
                _bmpOffscreen = Nothing
            End If
            If _bmpOffscreen Is Nothing Then _bmpOffscreen = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

            Using g As Graphics = Graphics.FromImage(_bmpOffscreen)

                g.Clear(BackColor)

                ' The outline rectangle is made two pixels smaller because DrawRectangle covers
                ' width+1 pixels. This keeps the one-pixel border inside the client area, even
                ' after the one-pixel pushed shift.
                Dim r As Rectangle = ClientRectangle
                r.Width -= 2
                r.Height -= 2


                ' The face is filled with the parent's color. If Parent is Nothing, this line
                ' throws, the Catch block runs, and nothing is drawn.
                Dim bg As Brush = New SolidBrush(Parent.BackColor)
                If _BPushed = True Then r.Location = New Point(r.Location.X + 1, r.Location.Y + 1)
                g.FillRectangle(bg, r)
                bg.Dispose()

                Dim image As Image
                If Enabled = True Then
                    image = _ImageEnable
                Else
                    image = _ImageDisable
                End If

                If image IsNot Nothing Then
                    ' These margins are 5% of the image's own unscaled size. The caption's margins
                    ' are 5% of the control's size.
                    Dim wMargen As Integer = image.Width * 0.05
                    Dim hMargen As Integer = image.Height * 0.05

                    Dim x As Integer
                    Dim y As Integer

                    ' Centered positions are (control size - scaled image size) / 2. For example,
                    ' Width 60 with a 44-pixel scaled image gives x = 8.
                    Select Case _ImageAlign
                        Case Align.TopLeft
                            x = 0 + wMargen
                            y = 0 + hMargen
                        Case Align.TopCenter
                            x = CInt((Width - image.Width * zoom) / 2)
                            y = 0 + hMargen
                        Case Align.TopRight
                            x = CInt(Width - (image.Width * zoom) - wMargen)
                            y = 0 + hMargen
                        Case Align.MiddleLeft
                            x = 0 + wMargen
                            y = CInt((Height - image.Height * zoom) / 2)
                        Case Align.MiddleCenter
                            x = CInt((Width - image.Width * zoom) / 2)
                            y = CInt((Height - image.Height * zoom) / 2)
                        Case Align.MiddleRight
                            x = CInt(Width - (image.Width * zoom) - wMargen)
                            y = CInt((Height - image.Height * zoom) / 2)
                        Case Align.BottomLeft
                            x = 0 + wMargen
                            y = CInt(Height - (image.Height * zoom) - hMargen)
                        Case Align.BottomCenter
                            x = CInt((Width - image.Width * zoom) / 2)
                            y = CInt(Height - (image.Height * zoom) - hMargen)
                        Case Align.BottomRight
                            x = CInt(Width - (image.Width * zoom) - wMargen)
                            y = CInt(Height - (image.Height * zoom) - hMargen)
                    End Select

                    Dim rImage As Rectangle
                    If Not _BPushed Then
                        rImage = New Rectangle(x, y, CInt(image.Width * zoom), CInt(image.Height * zoom))
                    Else
                        rImage = New Rectangle(x + 1, y + 1, CInt(image.Width * zoom), CInt(image.Height * zoom))
                    End If

                    ' SetColorKey with the same low and high color makes every pixel matching the
                    ' image's top-left pixel transparent, not just the border area.
                    Using ImAtt As New ImageAttributes()
                        Dim fondo As Color = BackgroundImageColor(image)
                        ImAtt.SetColorKey(fondo, fondo)
                        ' The whole source image, in pixels, is scaled into rImage, so zoom sets
                        ' the drawn size.
                        g.DrawImage(image, rImage, 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, ImAtt)
                    End Using

                End If

                ' In VB, comparing a Nothing string with String.Empty gives equality, so a caption
                ' that was never set is also skipped.
                If _Caption <> String.Empty Then
                    Dim wTexto As Integer = g.MeasureString(Caption, fuente).Width
                    Dim hTexto As Integer = g.MeasureString(Caption, fuente).Height
                    Dim xT As Integer
                    Dim yT As Integer
                    Dim wMargen As Integer = Width * 0.05
                    Dim hMargen As Integer = Height * 0.05

                    Select Case _TextAlign
                        Case Align.TopLeft
                            xT = 0 + wMargen
                            yT = 0 + hMargen
                        Case Align.TopCenter
                            ' The division gives a Double, and assigning it to an Integer rounds
                            ' it. For example, Width 60 and text 31 wide give 14.5, which rounds
                            ' to the even number 14.
                            xT = (Width - wTexto) / 2
                            yT = 0 + hMargen
                        Case Align.TopRight
                            xT = Width - wTexto - wMargen
                            yT = 0 + hMargen
                        Case Align.MiddleLeft
                            xT = 0 + wMargen
                            yT = (Height - hTexto) / 2
                        Case Align.MiddleCenter
                            xT = (Width - wTexto) / 2
                            yT = (Height - hTexto) / 2
                        Case Align.MiddleRight
                            xT = Width - wTexto - wMargen
                            yT = (Height - hTexto) / 2
                        Case Align.BottomLeft
                            xT = 0 + wMargen
                            yT = Height - hTexto - hMargen
                        Case Align.BottomCenter
                            xT = (Width - wTexto) / 2
                            yT = Height - hTexto - hMargen
                        Case Align.BottomRight
                            xT = Width - wTexto - wMargen
                            yT = Height - hTexto - hMargen
                    End Select

                    ' Caption text is black when the control is enabled and gray when it is
                    ' disabled.
                    Dim fc As SolidBrush
                    If Enabled = True Then
                        fc = New SolidBrush(Color.Black)
                    Else
                        fc = New SolidBrush(Color.Gray)
                    End If

                    If Not _BPushed Then
                        g.DrawString(_Caption, fuente, fc, xT, yT)
                    Else
                        g.DrawString(_Caption, fuente, fc, xT + 1, yT + 1)
                    End If
                    fc.Dispose()

                End If

                ' Pushing the button moves focus to it, so its focus border shows. Focus then
                ' raises OnGotFocus, which invalidates the control again.
                If _BPushed Then Focus()

                ' A black outline shows only when Border is on and the control has focus.
                ' Otherwise the outline is white.
                If Me.Border And Me.Focused Then
                    g.DrawRectangle(Pens.Black, r)
                Else
                    g.DrawRectangle(Pens.White, r)
                End If

                e.Graphics.DrawImage(_bmpOffscreen, 0, 0)

                ' Runs after the blit, so Paint event handlers draw on top of the buffered image.
                MyBase.OnPaint(e)
            End Using

        Catch ex As Exception
            Debug.WriteLine("Error OnPaint(): " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Left empty so the background is not erased before OnPaint covers the whole client area from
    ''' the buffer.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

#End Region

#Region "Manejadores de eventos"

    ''' <summary>
    ''' The press only changes how the button looks and then repaints. Click handling stays with the
    ''' base class.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        _BPushed = True
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        _BPushed = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    ' The border shows the focused button, so a change of focus paints it again.
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Invalidate()
        MyBase.OnGotFocus(e)
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        Invalidate()
        MyBase.OnLostFocus(e)
    End Sub

    ''' <summary>
    ''' The Enter key acts like a mouse press. Other keys are ignored.
    ''' </summary>
    Public Sub Me_OnKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            _BPushed = True
            Invalidate()
        End If
    End Sub

    Public Sub Me_OnKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' The pushed look is cleared only if the control still has focus, so an Enter released
        ' after focus has moved leaves the button drawn as pushed.
        If e.KeyCode = Windows.Forms.Keys.Enter And Me.Focused Then
            _BPushed = False
            Invalidate()
        End If
    End Sub

#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Shadows the base property so that changing it repaints with the other image and caption
    ''' color. Code that reaches it through a Control-typed reference uses the base property
    ''' instead.
    ''' </summary>
    Public Overloads Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.Enabled = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Copies the image into a new Bitmap so GetPixel works for any Image subclass. The copy is
    ''' disposed after reading, and this runs on every paint.
    ''' </summary>
    Private Function BackgroundImageColor(ByVal _image As Image) As Color
        Using BMP As New Bitmap(_image)
            Return BMP.GetPixel(0, 0)
        End Using
    End Function

    ''' <summary>
    ''' Setting the image does not repaint. The new image appears on the next paint.
    ''' </summary>
    Public Property ImageEnable() As Image
        Get
            Return _ImageEnable
        End Get
        Set(ByVal value As Image)
            _ImageEnable = value
        End Set
    End Property

    Public Property imageDisable() As Image
        Get
            Return _ImageDisable
        End Get
        Set(ByVal value As Image)
            _ImageDisable = value
        End Set
    End Property


    ''' <summary>
    ''' Changing the caption does not invalidate the control either.
    ''' </summary>
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
        End Set
    End Property

    ''' <summary>
    ''' Takes raw Int16 values, so callers pass an Align member, such as Align.MiddleCenter,
    ''' converted to Int16.
    ''' </summary>
    Public Property ImageAlign() As Int16
        Get
            Return _ImageAlign
        End Get
        Set(ByVal value As Int16)
            _ImageAlign = value
        End Set
    End Property

    ''' <summary>
    ''' Only affects how the outline is drawn while the control has focus.
    ''' </summary>
    Public Property Border() As Boolean
        Get
            Return _Border
        End Get
        Set(ByVal value As Boolean)
            _Border = value
        End Set
    End Property
#End Region

End Class
