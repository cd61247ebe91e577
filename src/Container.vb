Partial Public Class Container

    Private Offset, POV, DeltaTheta As Single
    ''' <summary>
    ''' Filled by ContainerPoints.loadPoints. P(1)…P(8) are the corners copied into points; element
    ''' constructors in this file use indices up to P(218).
    ''' </summary>
    Private P() As Point
    ''' <summary>
    ''' Index 0 is unused; indices 1–12 follow the Side enum so a component's side can index the
    ''' array directly.
    ''' </summary>
    Private sides(12) As StructSide
    ''' <summary>
    ''' Every Point that rotation, zoom and projection act on; the first eight are the corners.
    ''' </summary>
    Private points As New List(Of Point)
    ''' <summary>
    ''' Painted in list order; Mouse_Click tries them in reverse.
    ''' </summary>
    Private elementos As New List(Of Elemento)
    ''' <summary>
    ''' An Object, not a Boolean; find_HiddenFaces compares it with True.
    ''' </summary>
    Public openDoor As Object = False
    ''' <summary>
    ''' While True, Mouse_Click only clears the menu.
    ''' </summary>
    Public turn As Boolean = True
    ''' <summary>
    ''' Set by Initialize for each type and passed to loadPoints; rotation and zoom do not update
    ''' them.
    ''' </summary>
    Public Width, Height, Depth As Single
    Public type As String
    ''' <summary>
    ''' Elements behind the current context menu entries, in menu order; read by ContextMenuHandler.
    ''' </summary>
    Public ItemsElements() As Elemento
    ''' <summary>
    ''' Holds only the most recently added menu item.
    ''' </summary>
    Private item As MenuItem

    Public Sub Reset()
        Initialize()
    End Sub

    ''' <summary>
    ''' Faces 1–6 list corner indices into points(0)…points(7). Each corner belongs to exactly three
    ''' faces, and opposite faces share no corner (1 and 3, 2 and 4, 5 and 6). Faces 7–12 repeat
    ''' faces 1–6 corner for corner, so sides(i + 6) is face i seen from inside. Initialize runs
    ''' before the table is filled but does not read sides.
    ''' </summary>
    Public Sub New(ByVal _type As String)
        ' Radians of rotation per pixel of drag.
        DeltaTheta = 0.04
        ' Must be assigned before Initialize, which derives POV from it.
        Offset = Device.widthDisplay / 2 ' The Screen Cordinates where X=Y=0
        type = _type
        ' Establish Cube Parameters
        Initialize()

        'Define Cube Faces
        'Exterior
        sides(Side.OutBack).p1 = 0
        sides(Side.OutBack).p2 = 1
        sides(Side.OutBack).p3 = 2
        sides(Side.OutBack).p4 = 3
        sides(Side.OutLeft).p1 = 4
        sides(Side.OutLeft).p2 = 5
        sides(Side.OutLeft).p3 = 1
        sides(Side.OutLeft).p4 = 0
        sides(Side.OutFront).p1 = 7
        sides(Side.OutFront).p2 = 6
        sides(Side.OutFront).p3 = 5
        sides(Side.OutFront).p4 = 4
        sides(Side.OutRight).p1 = 3
        sides(Side.OutRight).p2 = 2
        sides(Side.OutRight).p3 = 6
        sides(Side.OutRight).p4 = 7
        sides(Side.OutDown).p1 = 5
        sides(Side.OutDown).p2 = 6
        sides(Side.OutDown).p3 = 2
        sides(Side.OutDown).p4 = 1
        sides(Side.OutUp).p1 = 0
        sides(Side.OutUp).p2 = 3
        sides(Side.OutUp).p3 = 7
        sides(Side.OutUp).p4 = 4

        'Interior
        sides(Side.InBack).p1 = 0
        sides(Side.InBack).p2 = 1
        sides(Side.InBack).p3 = 2
        sides(Side.InBack).p4 = 3
        sides(Side.InLeft).p1 = 4
        sides(Side.InLeft).p2 = 5
        sides(Side.InLeft).p3 = 1
        sides(Side.InLeft).p4 = 0
        sides(Side.InFront).p1 = 7
        sides(Side.InFront).p2 = 6
        sides(Side.InFront).p3 = 5
        sides(Side.InFront).p4 = 4
        sides(Side.InRight).p1 = 3
        sides(Side.InRight).p2 = 2
        sides(Side.InRight).p3 = 6
        sides(Side.InRight).p4 = 7
        sides(Side.InDown).p1 = 5
        sides(Side.InDown).p2 = 6
        sides(Side.InDown).p3 = 2
        sides(Side.InDown).p4 = 1
        sides(Side.InUp).p1 = 0
        sides(Side.InUp).p2 = 3
        sides(Side.InUp).p3 = 7
        sides(Side.InUp).p4 = 4

    End Sub

    ''' <summary>
    ''' Perspective projection into screen pixels. Example with Offset 120 and POV 240: a point at X
    ''' = 60, Z = 0 lands at 60 + 120 = 180. At Z = 240 it lands at 60 × 240 / 480 + 120 = 150,
    ''' nearer the centre because it is farther away.
    ''' </summary>
    Private Sub CalculatePointProjections()
        Dim tempPoint As Point

        ' Point is a class, so writing tempPoint.point2D updates the one shared instance every
        ' component draws from.
        For Each tempPoint In points
            'x' = x/((z+POV)/POV)
            'y' = y/((z+POV)/POV)
            tempPoint.point2D.X = tempPoint.X * POV / (POV + tempPoint.Z) + Offset
            ' Y gets 20 extra pixels so the drawing sits lower on the screen. The hit test reads
            ' the same point2D, so taps stay aligned with what is drawn.
            tempPoint.point2D.Y = tempPoint.Y * POV / (POV + tempPoint.Z) + Offset + 20
        Next

    End Sub

    ' Rotates the points about the X axis
    Public Sub RotateCoordinatesX(ByVal Angle As Single)
        ' Angle is in radians. Rotations change the stored coordinates and accumulate; no
        ' orientation angle is kept, and only Initialize, through Reset, rebuilds the points.
        Dim SinAngle, CosAngle, TempY, TempZ As Single
        Dim tempPoint As Point
        SinAngle = Math.Sin(Angle)
        CosAngle = Math.Cos(Angle)

        For Each tempPoint In points
            ' Both new values are computed from the old Y and Z before either is written back;
            ' writing Y first would corrupt TempZ.
            TempY = (tempPoint.Y * CosAngle - tempPoint.Z * SinAngle)
            TempZ = (tempPoint.Y * SinAngle + tempPoint.Z * CosAngle)
            tempPoint.Y = TempY
            tempPoint.Z = TempZ
        Next

        CalculatePointProjections()

    End Sub

    ''' <summary>
    ''' Rotation about the Y axis by Angle radians, applied in place like RotateCoordinatesX. A
    ''' positive angle turns +Z toward +X.
    ''' </summary>
    Public Sub RotateCoordinatesY(ByVal Angle As Single)
        Dim SinAngle, CosAngle, TempX, TempZ As Single
        Dim tempPoint As Point
        SinAngle = Math.Sin(Angle)
        CosAngle = Math.Cos(Angle)

        For Each tempPoint In points
            ' As in RotateCoordinatesX, both values come from the old X and Z before either is
            ' replaced.
            TempX = (tempPoint.Z * SinAngle + tempPoint.X * CosAngle)
            TempZ = (tempPoint.Z * CosAngle - tempPoint.X * SinAngle)
            tempPoint.X = TempX
            tempPoint.Z = TempZ
        Next
        CalculatePointProjections()
    End Sub

    ' Returns True if point pt is to the left of line a to b
    Private Function pointToLeft(ByVal pt As Point, ByVal a As Point, ByVal b As Point)
        ' The bracketed term is twice the signed area of triangle a, b, pt, and halving it does
        ' not change the sign. Zero counts as left, so a point on the edge line is accepted.
        ' Example: a = (0,0), b = (10,0), pt = (5,5) gives 10 × 5 − 5 × 0 = 50, halved 25 > 0, so
        ' False.
        If (((b.point2D.X - a.point2D.X) * (pt.point2D.Y - a.point2D.Y) - (pt.point2D.X - a.point2D.X) * (b.point2D.Y - a.point2D.Y))) / 2 > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ' Returns True if the face contains the point
    Private Function sideContainsPoint(ByVal pt As Point, ByVal v1 As Point, ByVal v2 As Point, ByVal v3 As Point, ByVal v4 As Point)

        ' Inside means left of all four edges in order. That holds only for a convex quad whose
        ' corners run in the winding pointToLeft accepts; the opposite winding rejects every
        ' interior point.
        If (Not pointToLeft(pt, v1, v2)) Then Return False
        If (Not pointToLeft(pt, v2, v3)) Then Return False
        If (Not pointToLeft(pt, v3, v4)) Then Return False
        If (Not pointToLeft(pt, v4, v1)) Then Return False
        Return True

    End Function

    ' Returns True if the face contains the point
    Private Function sideContainsPoint(ByVal pt As Point, ByVal _points() As Point)

        ' Same test for any number of vertices; the Mod wraps the last edge back to the first
        ' vertex. An empty array skips the loop and returns True.
        For i As Integer = 0 To _points.Length - 1
            If (Not pointToLeft(pt, _points(i), _points((i + 1) Mod _points.Length))) Then Return False
        Next

        Return True

    End Function

    ' Correlates the sides against the points
    Private Sub find_HiddenFaces()
        Dim i, k As Integer
        ' Only slots 0–7 are used, one per corner. The states are notFound = 0, visible = 1, drawn
        ' = 2.
        Dim cornerStates(8) As Integer

        Dim notFound As Integer = 0
        Dim visible As Integer = 1
        Dim drawn As Integer = 2


        ' openDoor is an Object compared late-bound with True. When it equals True, every exterior
        ' face is hidden and every interior face shown, with no depth test.
        If openDoor = True Then

            For i = 1 To 6
                sides(i).Visible = False
                sides(i + 6).Visible = True
            Next
        Else
            'Initialize all points
            For k = 0 To 7
                cornerStates(k) = visible
            Next

            ' A corner is flagged when its projection falls inside one of the exterior faces it
            ' does not belong to, and it lies deeper (larger Z) than at least one corner of that
            ' face, so that face covers it. Larger Z is farther away because the projection
            ' divides by POV + Z.
            For k = 0 To 7 ' For each point
                For i = 1 To 6 ' For each face
                    ' This makes use of Convex Polygon Property:
                    '   If an edge is exterior to the polygon, checking the point that
                    '   is not part of a given side is > any point of that side in 3D space
                    '   will result in Front Faces being closer to the viewer and thus marked 
                    '   on top of any back faces.
                    If sides(i).p1 = k Or sides(i).p2 = k _
                            Or sides(i).p3 = k Or sides(i).p4 = k Then
                    ' In the event a side contains the point in question, no need to compare that side against that same point
                    Else
                        ' If points holds fewer than eight entries the lookup throws. The empty
                        ' Catch then skips that face, and the corner keeps its current mark.
                        Try
                            If sideContainsPoint(points(k), points(sides(i).p1), points(sides(i).p2) _
                                        , points(sides(i).p3), points(sides(i).p4)) Then
                                If (points(k).Z > points(sides(i).p1).Z Or points(k).Z > points(sides(i).p2).Z Or _
                                             points(k).Z > points(sides(i).p3).Z Or points(k).Z > points(sides(i).p4).Z) Then
                                    ' Types starting with "FR" or "TQ" mark a covered corner as
                                    ' drawn instead of notFound. Below, the faces around it are
                                    ' then swapped for their interior twins rather than just
                                    ' hidden.
                                    If type.StartsWith("FR") Or type.StartsWith("TQ") Then
                                        cornerStates(k) = drawn
                                    Else
                                        cornerStates(k) = notFound
                                    End If
                                End If
                            End If
                        Catch
                        End Try
                    End If
                Next i
            Next k

            ' Every pass starts with all exterior faces shown and all interior faces hidden; only
            ' corners flagged above change that.
            For i = 1 To 6
                sides(i).Visible = True
                sides(i + 6).Visible = False
            Next

            ' Mark invisible/visible faces

            For k = 0 To 7
                If cornerStates(k) = visible Then
                Else
                    For i = 1 To 6
                        If sides(i).p1 = k _
                                Or sides(i).p2 = k _
                                Or sides(i).p3 = k _
                                Or sides(i).p4 = k Then

                            sides(i).Visible = False
                            If cornerStates(k) = drawn Then
                                sides(i + 6).Visible = True
                            End If
                        End If
                    Next i
                End If
            Next k
        End If
    End Sub

    ''' <summary>
    ''' Recomputes face visibility, then draws interior components before exterior ones so exterior
    ''' parts end up on top. Within each pass elements are drawn in list order, later ones over
    ''' earlier ones.
    ''' </summary>
    Public Sub paint(ByVal g As System.Drawing.Graphics)
        g.Clear(Color.White)
        Dim polygon() As System.Drawing.Point
        find_HiddenFaces()
        ' An exception from any component silently ends the whole paint, and everything after it
        ' stays undrawn for this frame.
        Try
            For Each elem As Elemento In elementos
                For Each comp As Elemento.Componente In elem.componentesInt
                    ' A component without a pen is never drawn, even with a brush, but it still
                    ' takes part in Mouse_Click hit tests. comp.side indexes sides directly, so
                    ' the Side values 1–12 line up with sides(1)–sides(12).
                    If sides(comp.side).Visible And comp.lineColor IsNot Nothing Then
                        ReDim polygon(0 To comp.p.Length - 1)
                        For i As Integer = 0 To comp.p.Length - 1
                            polygon(i) = comp.p(i).point2D
                        Next
                        ' The fill comes before the outline so the outline stays visible over it.
                        If comp.backColor IsNot Nothing Then
                            g.FillPolygon(comp.backColor, polygon)
                        End If
                        g.DrawPolygon(comp.lineColor, polygon)
                    End If
                Next
            Next

            For Each elem As Elemento In elementos
                For Each comp As Elemento.Componente In elem.componentesExt
                    If sides(comp.side).Visible And comp.lineColor IsNot Nothing Then
                        ReDim polygon(0 To comp.p.Length - 1)
                        For i As Integer = 0 To comp.p.Length - 1
                            polygon(i) = comp.p(i).point2D
                        Next
                        If comp.backColor IsNot Nothing Then
                            g.FillPolygon(comp.backColor, polygon)
                        End If
                        g.DrawPolygon(comp.lineColor, polygon)
                    End If
                Next
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Maps a chosen menu entry back to its element by the codigo prefix of the entry's text, which
    ''' addItem receives as codigo &amp; " " &amp; nombre.
    ''' </summary>
    Private Sub ContextMenuHandler(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As MenuItem = CType(Sender, MenuItem)

        For i As Integer = 0 To ItemsElements.Length - 1
            ' Several part classes share one codigo. When two listed elements have the same code,
            ' the first one in ItemsElements is chosen.
            If menuItem.Text.StartsWith(ItemsElements(i).codigo) Then
                ' elmSelected is assigned before the damage form is shown and initialised.
                _Definitions.elmSelected = ItemsElements(i)
                Try
                    _Definitions._frmContainer3D.Update()
                    ' The damage form is created once and reused on later selections.
                    If _Definitions._frmDamage Is Nothing Then _Definitions._frmDamage = New frmDamage()
                    _Definitions._frmDamage.Show()
                    _Definitions._frmDamage.Initialize()
                Catch ex As Exception
                    ' If opening the form throws, the loop moves on to the next element with a
                    ' matching code. After the first success, Exit For stops it.
                    Continue For
                End Try
                Exit For
            End If
        Next
    End Sub

    Private Sub addItem(ByVal it As String, ByRef ContextMenu1 As ContextMenu)
        item = New MenuItem()
        item.Text = it
        AddHandler item.Click, AddressOf ContextMenuHandler
        ContextMenu1.MenuItems.Add(item)
    End Sub

    ''' <summary>
    ''' Fills ContextMenu1 with the parts under the tap and records the matching elements in
    ''' ItemsElements for ContextMenuHandler.
    ''' </summary>
    Public Sub Mouse_Click(ByVal e As MouseEventArgs, ByRef ContextMenu1 As ContextMenu)
        Dim count As Integer
        Dim clickPoint As Point
        Dim reversedElements As List(Of Elemento)

        ' While turn is True a tap only empties the menu and no hit test runs.
        If turn Then
            ContextMenu1.MenuItems.Clear()
        Else
            ContextMenu1.MenuItems.Clear()
            clickPoint = New Point()
            clickPoint.point2D.X = e.X
            clickPoint.point2D.Y = e.Y
            count = 0
            Try
                reversedElements = New List(Of Elemento)
                reversedElements.AddRange(elementos)
                reversedElements.Reverse()

                ' Elements are tried last-added first, the reverse of paint's order, so the part
                ' painted on top is found first. Exterior components are tried before interior
                ' ones for the same reason, because paint draws interior first.
                For Each elem As Elemento In reversedElements
                    For Each comp As Elemento.Componente In elem.componentesExt
                        ' Visible comes from the last paint. find_HiddenFaces is not rerun here,
                        ' so the hit test matches what is on screen.
                        If Not sides(comp.side).Visible Then
                        Else
                            ' sideContainsPoint accepts a point for only one winding of the
                            ' vertices. Testing both orders makes the hit independent of how the
                            ' component's points were listed and of how rotation has turned them.
                            Dim reversedPoints() As Point = CType(comp.p.Clone(), Point())
                            Array.Reverse(reversedPoints)
                            If sideContainsPoint(clickPoint, comp.p) Or sideContainsPoint(clickPoint, reversedPoints) Then
                                ' An element is listed once per component hit, so a tap inside two
                                ' of its components lists it twice.
                                addItem(elem.codigo & " " & elem.nombre, ContextMenu1)
                                ' ItemsElements grows by one per hit, in the same order as the
                                ' menu entries. It is resized only on a hit, so after a tap that
                                ' hits nothing it still holds the previous entries while the menu
                                ' is empty.
                                ReDim Preserve ItemsElements(count)
                                ItemsElements(count) = elem
                                count += 1
                                ' A hit on a component with a pen ends the search. A component
                                ' without a pen is never painted, so a hit on it lists its element
                                ' and the search goes on to the parts beneath it.
                                If comp.lineColor IsNot Nothing Then
                                    Return
                                End If
                            End If
                        End If
                    Next
                Next

                For Each elem As Elemento In reversedElements
                    For Each comp As Elemento.Componente In elem.componentesInt
                        If Not sides(comp.side).Visible Then
                        Else
                            Dim reversedPoints() As Point = CType(comp.p.Clone(), Point())
                            Array.Reverse(reversedPoints)
                            If sideContainsPoint(clickPoint, comp.p) Or sideContainsPoint(clickPoint, reversedPoints) Then
                                addItem(elem.codigo & " " & elem.nombre, ContextMenu1)
                                ReDim Preserve ItemsElements(count)
                                ItemsElements(count) = elem
                                count += 1
                                If comp.lineColor IsNot Nothing Then
                                    Return
                                End If
                            End If
                        End If
                    Next
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rotates by DeltaTheta radians per pixel along the dominant drag axis only, and ignores the
    ''' other axis. Example: DeltaX = 10, DeltaY = 3 turns the model 0.04 × 10 = 0.4 rad about Y.
    ''' </summary>
    Public Sub Mouse_Move(ByVal DeltaX As Single, ByVal DeltaY As Single)
        ' A tie, including no movement at all, goes to the X-axis branch. With zero movement it
        ' rotates by 0 but still reprojects.
        If Math.Abs(DeltaX) > Math.Abs(DeltaY) Then
            If DeltaX > 0 Then
                RotateCoordinatesY(DeltaTheta * Math.Abs(DeltaX))
            Else
                RotateCoordinatesY(-DeltaTheta * Math.Abs(DeltaX))
            End If
        Else
            ' A downward drag (positive DeltaY) gives a negative angle about X, while a drag to
            ' the right gives a positive angle about Y.
            If DeltaY > 0 Then
                RotateCoordinatesX(-DeltaTheta * Math.Abs(DeltaY))
            Else
                RotateCoordinatesX(DeltaTheta * Math.Abs(DeltaY))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scales every coordinate about the origin by val: 1 leaves the model unchanged, 2 doubles it,
    ''' and 0 collapses every point onto (Offset, Offset + 20). Z is scaled too, so the perspective
    ''' changes along with the size.
    ''' </summary>
    Public Sub Zoom(ByVal val As Single)
        For Each tempPoint As Point In points
            tempPoint.X *= val
            tempPoint.Y *= val
            tempPoint.Z *= val
        Next
        CalculatePointProjections()
    End Sub

    ''' <summary>
    ''' Rebuilds points and elementos for type. Offset must already be set because POV is derived
    ''' from it.
    ''' </summary>
    Private Sub Initialize()
        ' POV is the viewer distance used by CalculatePointProjections.
        POV = 2 * Offset
        ' Points are not projected here; point2D is refreshed only by RotateCoordinatesX,
        ' RotateCoordinatesY and Zoom.
        points.Clear()
        elementos.Clear()

        ' Types ending in 20 use Depth 82.572, those ending in 40 use 120.32, and Width and Height
        ' are the same for all. A type not listed falls to Case Else and gets the ST40 layout.
        Select Case type
            Case "DR20", "RZ20", "VC20"
                Width = 47.04
                Height = 47.86
                Depth = 82.572
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                ' The eight corners must be the first entries of points, in the order P(1)…P(8),
                ' because sides() addresses the corners as points(0)…points(7). They must be added
                ' before the element loader, whose Componente constructors append further points.
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                ' Each Componente adds its points only when the same instance is not already
                ' listed, so a shared Point is rotated and zoomed once.
                _ST20.loadElementsST20(elementos, P, points)
            Case "FR20"
                Width = 47.04
                Height = 47.86
                Depth = 82.572
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                _FR20.loadElementsFR20(elementos, P, points)
            Case "FR40"
                Width = 47.04
                Height = 47.86
                Depth = 120.32
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                _FR40.loadElementsFR40(elementos, P, points)
            Case "OT20"
                Width = 47.04
                Height = 47.86
                Depth = 82.572
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                _OT20.loadElementsOT20(elementos, P, points)
            Case "OT40"
                Width = 47.04
                Height = 47.86
                Depth = 120.32
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                _OT40.loadElementsOT40(elementos, P, points)
            Case "RF20"
                Width = 47.04
                Height = 47.86
                Depth = 82.572
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                _RF20.loadElementsRF20(elementos, P, points)
            Case "RF40"
                Width = 47.04
                Height = 47.86
                Depth = 120.32
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                _RF40.loadElementsRF40(elementos, P, points)
            Case "TQ20"
                Width = 47.04
                Height = 47.86
                Depth = 82.572
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                _TQ20.loadElementsTQ20(elementos, P, points)
            Case "OF40"
                Width = 47.04
                Height = 47.86
                Depth = 120.32
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                _OF40.loadElementsOF40(elementos, P, points)
            Case Else
                Width = 47.04
                Height = 47.86
                Depth = 120.32
                ContainerPoints.loadPoints(P, Width, Height, Depth)
                points.Add(P(1))
                points.Add(P(2))
                points.Add(P(3))
                points.Add(P(4))
                points.Add(P(5))
                points.Add(P(6))
                points.Add(P(7))
                points.Add(P(8))
                _ST40.loadElementsST40(elementos, P, points)
        End Select

        Debug.WriteLine(DateTime.Now & " Initialize")
    End Sub


    ''' <summary>
    ''' A model vertex. It is a class, so components and the points list share one instance, and
    ''' rotating it once moves it wherever it is used. X, Y, Z are model coordinates; point2D is its
    ''' last projected screen position.
    ''' </summary>
    Public Class Point
        Friend X, Y, Z As Single
        Friend point2D As System.Drawing.Point
        Public Sub New()
        End Sub

        Public Sub New(ByVal _X As Single, ByVal _Y As Single, ByVal _Z As Single)
            X = _X
            Y = _Y
            Z = _Z
        End Sub
    End Class

    ''' <summary>
    ''' A part that can be picked. codigo begins each menu entry and is how ContextMenuHandler finds
    ''' the element again. componentesInt are painted before componentesExt and hit-tested after
    ''' them.
    ''' </summary>
    Public Class Elemento
        Public codigo, nombre, posicion, ubicacion As String
        Public componentesInt, componentesExt As New List(Of Componente)

        Public Sub New()
            codigo = Nothing
            nombre = Nothing
            posicion = Nothing
            ubicacion = Nothing
        End Sub

        Public Sub New(ByRef _codigo As String, ByRef _nombre As String, ByRef _ubicacion As String, ByRef _posicion As String)
            codigo = _codigo
            nombre = _nombre
            ubicacion = _ubicacion
            posicion = _posicion
        End Sub

        Class Componente
            Public p() As Point
            ''' <summary>
            ''' Selects which face's Visible flag gates both drawing and hit-testing of this
            ''' component.
            ''' </summary>
            Public side As Side
            'Class to define component per side of a element to be draw.
            Public backColor As Brush
            ''' <summary>
            ''' Without a pen the component is never painted, but it still answers taps and does not
            ''' stop the search in Mouse_Click.
            ''' </summary>
            Public lineColor As Pen
            ''' <summary>
            ''' Point does not override Equals, so Contains compares references. Two separate Points
            ''' with equal coordinates are both kept and both transformed.
            ''' </summary>
            Public Sub New(ByRef points As List(Of Point), ByRef _p() As Point, ByRef _side As Side, Optional ByVal _lineColor As Pen = Nothing, Optional ByVal _backColor As Brush = Nothing)
                p = _p
                side = _side
                lineColor = _lineColor
                backColor = _backColor
                For Each pt As Point In p
                    If Not points.Contains(pt) Then points.Add(pt)
                Next
            End Sub
        End Class

    End Class

#Region "VentanaDerechaPosterior"
    ''' <summary>
    ''' The base class supplies posicion, ubicacion and geometry; these subclasses set only codigo
    ''' and nombre. Variants on different sides share one codigo, so ContextMenuHandler picks the
    ''' first listed element with that code.
    ''' </summary>
    Public Class MarcoVentanaDerechaPosterior
        Inherits VentanaDerechaPosterior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "WF"
            nombre = "Marco Ventana"
        End Sub
    End Class

    Public Class MarcoVentanaDerechaFrontal
        Inherits VentanaDerechaFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "WF"
            nombre = "Marco Ventana"
        End Sub
    End Class

    Public Class VidrioVentanaDerechaPosterior
        Inherits VentanaDerechaPosterior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "WG"
            nombre = "Vidrio Ventana"
        End Sub
    End Class

    Public Class VidrioVentanaDerechaFrontal
        Inherits VentanaDerechaFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "WG"
            nombre = "Vidrio Ventana"
        End Sub
    End Class
#End Region

#Region "VentanaIzquierdaPosterior"
    Public Class MarcoVentanaIzquierdaPosterior
        Inherits VentanaIzquierdaPosterior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "WF"
            nombre = "Marco Ventana"
        End Sub
    End Class

    Public Class MarcoVentanaIzquierdaFrontal
        Inherits VentanaIzquierdaFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "WF"
            nombre = "Marco Ventana"
        End Sub
    End Class

    Public Class VidrioVentanaIzquierdaPosterior
        Inherits VentanaIzquierdaPosterior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "WG"
            nombre = "Vidrio Ventana"
        End Sub
    End Class

    Public Class VidrioVentanaIzquierdaFrontal
        Inherits VentanaIzquierdaFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "WG"
            nombre = "Vidrio Ventana"
        End Sub
    End Class
#End Region

#Region "Techo"
    Public Class PanelTecho
        Inherits Techo

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PL"
            nombre = "Panel de Techo"
        End Sub
    End Class

    Public Class CarpaTecho
        Inherits Techo

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "LO"
            nombre = "Lona - Carpa de Techo"
        End Sub
    End Class

    Public Class TravesanoTecho
        Inherits Techo

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "TO"
            nombre = "Travesaño Techo OpenTop"
        End Sub
    End Class
#End Region

#Region "Refuerzo-Marco-Puerta"
    Public Class RefuerzoPuertaIzquierdo
        Inherits PanelPuertaIzquierdo

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "RP"
            nombre = "Refuerzo de Puerta"
        End Sub
    End Class

    Public Class RefuerzoPuertaDerecho
        Inherits PanelPuertaDerecho

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "RP"
            nombre = "Refuerzo de Puerta"
        End Sub
    End Class

    Public Class MarcoPuertaIzquierdo
        Inherits PanelPuertaIzquierdo

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "MC"
            nombre = "Marco de Puerta"
        End Sub
    End Class

    Public Class MarcoPuertaDerecho
        Inherits PanelPuertaDerecho

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "MC"
            nombre = "Marco de Puerta"
        End Sub
    End Class
#End Region

#Region "Piso"
    Public Class PisoPlywood120CM
        Inherits Piso

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PW"
            nombre = "Piso Plywood 120cm"
        End Sub
    End Class

    Public Class Piso45CM
        Inherits Piso

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PJ"
            nombre = "Piso 45cm"
        End Sub
    End Class

    Public Class PisoInterior
        Inherits Piso

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "FN"
            nombre = "Piso Interior"
        End Sub
    End Class

    Public Class PisoLaminado30CM
        Inherits Piso

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "MA"
            nombre = "Piso Laminado 30cm"
        End Sub
    End Class

    Public Class PisoPlank35CM
        Inherits Piso

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PK"
            nombre = "Piso Plank de 35cm"
        End Sub
    End Class

    Public Class PisoTratamiento15CM
        Inherits Piso

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PM"
            nombre = "Piso con Tratamiento 15cm"
        End Sub
    End Class

    Public Class PisoAbarco15CM
        Inherits Piso

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PA"
            nombre = "Piso Abarco de 15cm"
        End Sub
    End Class

    Public Class SombreroPiso
        Inherits Piso

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SO"
            nombre = "Sombrero de piso"
        End Sub
    End Class
#End Region

#Region "Bisagra"

#Region "Aleta de Bisagra"
    ''' <summary>
    ''' All eight flap classes use "AB" and differ only in their base class, so the menu text alone
    ''' cannot tell them apart.
    ''' </summary>
    Public Class AletaBisagraPosteriorIzquierda1
        Inherits BisagraPosteriorIzquierda1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AB"
            nombre = "Aleta de Bisagra"
        End Sub
    End Class

    Public Class AletaBisagraPosteriorIzquierda2
        Inherits BisagraPosteriorIzquierda2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AB"
            nombre = "Aleta de Bisagra"
        End Sub
    End Class

    Public Class AletaBisagraPosteriorIzquierda3
        Inherits BisagraPosteriorIzquierda3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AB"
            nombre = "Aleta de Bisagra"
        End Sub
    End Class

    Public Class AletaBisagraPosteriorIzquierda4
        Inherits BisagraPosteriorIzquierda4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AB"
            nombre = "Aleta de Bisagra"
        End Sub
    End Class

    Public Class AletaBisagraPosteriorDerecha1
        Inherits BisagraPosteriorDerecha1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AB"
            nombre = "Aleta de Bisagra"
        End Sub
    End Class

    Public Class AletaBisagraPosteriorDerecha2
        Inherits BisagraPosteriorDerecha2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AB"
            nombre = "Aleta de Bisagra"
        End Sub
    End Class

    Public Class AletaBisagraPosteriorDerecha3
        Inherits BisagraPosteriorDerecha3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AB"
            nombre = "Aleta de Bisagra"
        End Sub
    End Class

    Public Class AletaBisagraPosteriorDerecha4
        Inherits BisagraPosteriorDerecha4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AB"
            nombre = "Aleta de Bisagra"
        End Sub
    End Class
#End Region

#Region "Pin de Bisagra"
    Public Class PinBisagraPosteriorIzquierda1
        Inherits BisagraPosteriorIzquierda1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PI"
            nombre = "Pin de Bisagra"
        End Sub
    End Class

    Public Class PinBisagraPosteriorIzquierda2
        Inherits BisagraPosteriorIzquierda2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PI"
            nombre = "Pin de Bisagra"
        End Sub
    End Class

    Public Class PinBisagraPosteriorIzquierda3
        Inherits BisagraPosteriorIzquierda3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PI"
            nombre = "Pin de Bisagra"
        End Sub
    End Class

    Public Class PinBisagraPosteriorIzquierda4
        Inherits BisagraPosteriorIzquierda4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PI"
            nombre = "Pin de Bisagra"
        End Sub
    End Class

    Public Class PinBisagraPosteriorDerecha1
        Inherits BisagraPosteriorDerecha1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PI"
            nombre = "Pin de Bisagra"
        End Sub
    End Class

    Public Class PinBisagraPosteriorDerecha2
        Inherits BisagraPosteriorDerecha2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PI"
            nombre = "Pin de Bisagra"
        End Sub
    End Class

    Public Class PinBisagraPosteriorDerecha3
        Inherits BisagraPosteriorDerecha3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PI"
            nombre = "Pin de Bisagra"
        End Sub
    End Class

    Public Class PinBisagraPosteriorDerecha4
        Inherits BisagraPosteriorDerecha4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PI"
            nombre = "Pin de Bisagra"
        End Sub
    End Class
#End Region

#Region "Ojos y Pin de Bisagra"
    Public Class OjosYPinBisagraPosteriorIzquierda1
        Inherits BisagraPosteriorIzquierda1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PB"
            nombre = "Ojos y Pin de Bisagra"
        End Sub
    End Class

    Public Class OjosYPinBisagraPosteriorIzquierda2
        Inherits BisagraPosteriorIzquierda2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PB"
            nombre = "Ojos y Pin de Bisagra"
        End Sub
    End Class

    Public Class OjosYPinBisagraPosteriorIzquierda3
        Inherits BisagraPosteriorIzquierda3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PB"
            nombre = "Ojos y Pin de Bisagra"
        End Sub
    End Class

    Public Class OjosYPinBisagraPosteriorIzquierda4
        Inherits BisagraPosteriorIzquierda4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PB"
            nombre = "Ojos y Pin de Bisagra"
        End Sub
    End Class

    Public Class OjosYPinBisagraPosteriorDerecha1
        Inherits BisagraPosteriorDerecha1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PB"
            nombre = "Ojos y Pin de Bisagra"
        End Sub
    End Class

    Public Class OjosYPinBisagraPosteriorDerecha2
        Inherits BisagraPosteriorDerecha2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PB"
            nombre = "Ojos y Pin de Bisagra"
        End Sub
    End Class

    Public Class OjosYPinBisagraPosteriorDerecha3
        Inherits BisagraPosteriorDerecha3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PB"
            nombre = "Ojos y Pin de Bisagra"
        End Sub
    End Class

    Public Class OjosYPinBisagraPosteriorDerecha4
        Inherits BisagraPosteriorDerecha4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PB"
            nombre = "Ojos y Pin de Bisagra"
        End Sub
    End Class
#End Region

#End Region

#Region "Uña"
    Public Class SostenUñaSuperior1
        Inherits UñaSuperior1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SU"
            nombre = "Sosten de Uña"
        End Sub
    End Class

    Public Class SostenUñaSuperior2
        Inherits UñaSuperior2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SU"
            nombre = "Sosten de Uña"
        End Sub
    End Class

    Public Class SostenUñaSuperior3
        Inherits UñaSuperior3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SU"
            nombre = "Sosten de Uña"
        End Sub
    End Class

    Public Class SostenUñaSuperior4
        Inherits UñaSuperior4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SU"
            nombre = "Sosten de Uña"
        End Sub
    End Class

    Public Class SostenUñaInferior1
        Inherits UñaInferior1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SU"
            nombre = "Sosten de Uña"
        End Sub
    End Class

    Public Class SostenUñaInferior2
        Inherits UñaInferior2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SU"
            nombre = "Sosten de Uña"
        End Sub
    End Class

    Public Class SostenUñaInferior3
        Inherits UñaInferior3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SU"
            nombre = "Sosten de Uña"
        End Sub
    End Class

    Public Class SostenUñaInferior4
        Inherits UñaInferior4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SU"
            nombre = "Sosten de Uña"
        End Sub
    End Class

    Public Class MensulaSuperior1
        Inherits UñaSuperior1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "ME"
            nombre = "Mensula"
        End Sub
    End Class

    Public Class MensulaSuperior2
        Inherits UñaSuperior2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "ME"
            nombre = "Mensula"
        End Sub
    End Class

    Public Class MensulaSuperior3
        Inherits UñaSuperior3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "ME"
            nombre = "Mensula"
        End Sub
    End Class

    Public Class MensulaSuperior4
        Inherits UñaSuperior4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "ME"
            nombre = "Mensula"
        End Sub
    End Class

    Public Class MensulaInferior1
        Inherits UñaInferior1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "ME"
            nombre = "Mensula"
        End Sub
    End Class

    Public Class MensulaInferior2
        Inherits UñaInferior2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "ME"
            nombre = "Mensula"
        End Sub
    End Class

    Public Class MensulaInferior3
        Inherits UñaInferior3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "ME"
            nombre = "Mensula"
        End Sub
    End Class

    Public Class MensulaInferior4
        Inherits UñaInferior4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "ME"
            nombre = "Mensula"
        End Sub
    End Class
#End Region

#Region "Barra de Cierre"
    Public Class GuiaBarraDeCierre1
        Inherits BarraDeCierre1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "GU"
            nombre = "Guia Barra de Cierre"
        End Sub
    End Class

    Public Class GuiaBarraDeCierre2
        Inherits BarraDeCierre2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "GU"
            nombre = "Guia Barra de Cierre"
        End Sub
    End Class

    Public Class GuiaBarraDeCierre3
        Inherits BarraDeCierre3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "GU"
            nombre = "Guia Barra de Cierre"
        End Sub
    End Class

    Public Class GuiaBarraDeCierre4
        Inherits BarraDeCierre4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "GU"
            nombre = "Guia Barra de Cierre"
        End Sub
    End Class
#End Region

#Region "Manija"
    Public Class SoporteManija1
        Inherits Manija1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SM"
            nombre = "Soporte Manija"
        End Sub
    End Class

    Public Class SoporteManija2
        Inherits Manija2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SM"
            nombre = "Soporte Manija"
        End Sub
    End Class

    Public Class SoporteManija3
        Inherits Manija3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SM"
            nombre = "Soporte Manija"
        End Sub
    End Class

    Public Class SoporteManija4
        Inherits Manija4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SM"
            nombre = "Soporte Manija"
        End Sub
    End Class

    Public Class CordelPuerta1
        Inherits Manija2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "GG"
            nombre = "Cordel Para Puerta"
        End Sub
    End Class

    Public Class CordelPuerta2
        Inherits Manija3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "GG"
            nombre = "Cordel Para Puerta"
        End Sub
    End Class

    Public Class BaseRetenedor1
        Inherits ConjuntoBaseRetenedor1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "BR"
            nombre = "Base Retenedor"
        End Sub
    End Class

    Public Class BaseRetenedor2
        Inherits ConjuntoBaseRetenedor2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "BR"
            nombre = "Base Retenedor"
        End Sub
    End Class

    Public Class BaseRetenedor3
        Inherits ConjuntoBaseRetenedor3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "BR"
            nombre = "Base Retenedor"
        End Sub
    End Class

    Public Class BaseRetenedor4
        Inherits ConjuntoBaseRetenedor4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "BR"
            nombre = "Base Retenedor"
        End Sub
    End Class

    Public Class Retenedor1
        Inherits ConjuntoBaseRetenedor1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "RE"
            nombre = "Retenedor"
        End Sub
    End Class

    Public Class Retenedor2
        Inherits ConjuntoBaseRetenedor2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "RE"
            nombre = "Retenedor"
        End Sub
    End Class

    Public Class Retenedor3
        Inherits ConjuntoBaseRetenedor3

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "RE"
            nombre = "Retenedor"
        End Sub
    End Class

    Public Class Retenedor4
        Inherits ConjuntoBaseRetenedor4

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "RE"
            nombre = "Retenedor"
        End Sub
    End Class
#End Region

#Region "Empaque-Platina"
    Public Class PlatinaDeEmpaque
        Inherits EmpaqueYPlatina

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "EA"
            nombre = "Platina de Empaque"
        End Sub
    End Class

    Public Class EmpaqueDePuerta
        Inherits EmpaqueYPlatina

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "EP"
            nombre = "Empaque de Puerta"
        End Sub
    End Class

    Public Class RemateDeEmpaque
        Inherits EmpaqueYPlatina

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "TA"
            nombre = "Remate de Empaque"
        End Sub
    End Class
#End Region

#Region "Placas-Cintas adheridas y Digitos"
    Public Class PlacaTIR
        Inherits PlacaCSC

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "IR"
            nombre = "Placa TIR"
        End Sub
    End Class

    Public Class SiglaDigitoNumero
        Inherits PlacaCSC

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "SC"
            nombre = "Sigla Digito Numero"
        End Sub
    End Class

    Public Class CintaAdherida
        Inherits PlacaCSC

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "CH"
            nombre = "Cintas Adheridas"
        End Sub
    End Class

    Public Class Calcomanias
        Inherits PlacaCSC

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "CC"
            nombre = "Calcomanias"
        End Sub
    End Class

    Public Class CalcomaniasIMO
        Inherits PlacaCSC

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "MO"
            nombre = "Calcomanias IMO"
        End Sub
    End Class

    Public Class CalcomaniasMT
        Inherits PlacaCSC

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "MT"
            nombre = "Calcomanias MT"
        End Sub
    End Class

    Public Class Digitos
        Inherits PlacaCSC

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "CD"
            nombre = "Digitos"
        End Sub
    End Class

#End Region

#Region "Ventilador"

#Region "Ventilador Superior Izquierda Externo"

    'Ventilador Superior Izquierda Externo Posterior
    Public Class VentiladorExtIzq15x20D
        Inherits VentiladorExtIzqPosteior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VE"
            nombre = "Ventilador Ext 15x20"
        End Sub
    End Class

    Public Class VentiladorExtIzq50x20D
        Inherits VentiladorExtIzqPosteior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VO"
            nombre = "Ventilador Ext 50x20"
        End Sub
    End Class

    Public Class VentiladorExtIzq15x20PequeñoD
        Inherits VentiladorExtIzqPosteior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VP"
            nombre = "Ventilador Pequeño 15x20"
        End Sub
    End Class

    'Ventilador Superior Izquierda Externo Frontal
    Public Class VentiladorExtIzq15x20F
        Inherits VentiladorExtIzqFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VE"
            nombre = "Ventilador Ext 15x20"
        End Sub
    End Class

    Public Class VentiladorExtIzq50x20F
        Inherits VentiladorExtIzqFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VO"
            nombre = "Ventilador Ext 50x20"
        End Sub
    End Class

    Public Class VentiladorExtIzq15x20PequeñoF
        Inherits VentiladorExtIzqFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VP"
            nombre = "Ventilador Pequeño 15x20"
        End Sub
    End Class

#End Region

#Region "Ventilador Superior Derecha Externo"

    'Ventilador Superior Derecha Externo Posterior
    Public MustInherit Class VentiladorExtDerPosterior
        Inherits Elemento

        ''' <summary>
        ''' Adds a single exterior component on Side.OutRight built from P(199)…P(202), so P must
        ''' reach index 202. Subclasses set only codigo and nombre.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "RT"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(199), P(200), P(201), P(202)}, Container.Side.OutRight, pen, brush))
        End Sub
    End Class

    Public Class VentiladorExtDer15x20D
        Inherits VentiladorExtDerPosterior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VE"
            nombre = "Ventilador Ext 15x20"
        End Sub
    End Class

    Public Class VentiladorExtDer50x20D
        Inherits VentiladorExtDerPosterior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VO"
            nombre = "Ventilador Ext 50x20"
        End Sub
    End Class

    Public Class VentiladorExtDer15x20PequeñoD
        Inherits VentiladorExtDerPosterior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VP"
            nombre = "Ventilador Pequeño 15x20"
        End Sub
    End Class

    'Ventilador Superior Derecha Externo Frontal
    Public MustInherit Class VentiladorExtDerFrontal
        Inherits Elemento

        ''' <summary>
        ''' Differs from VentiladorExtDerPosterior only in ubicacion and in using P(203)…P(206).
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "RT"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(203), P(204), P(205), P(206)}, Container.Side.OutRight, pen, brush))
        End Sub
    End Class

    Public Class VentiladorExtDer15x20F
        Inherits VentiladorExtDerFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VE"
            nombre = "Ventilador Ext 15x20"
        End Sub
    End Class

    Public Class VentiladorExtDer50x20F
        Inherits VentiladorExtDerFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VO"
            nombre = "Ventilador Ext 50x20"
        End Sub
    End Class

    Public Class VentiladorExtDer15x20PequeñoF
        Inherits VentiladorExtDerFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VP"
            nombre = "Ventilador Pequeño 15x20"
        End Sub
    End Class

#End Region

#Region "Ventilador Inferior Izquierdo Interno"

    'Ventilador Inferior Izquierdo Interno Posterior
    Public MustInherit Class VentiladorIntIzqPosteior
        Inherits Elemento

        ''' <summary>
        ''' The interior component lists P(218) down to P(215). That order does not matter to
        ''' hit-testing, because Mouse_Click tries both windings.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "LT"
            ubicacion = "1N"

            componentesInt.Add(New Componente(points, {P(218), P(217), P(216), P(215)}, Container.Side.InLeft, pen, brush))
        End Sub
    End Class

    Public Class VentiladorIntIzq15x20D
        Inherits VentiladorIntIzqPosteior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VD"
            nombre = "Ventilador Int 15x20"
        End Sub
    End Class

    Public Class VentiladorIntIzq50x20D
        Inherits VentiladorIntIzqPosteior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VG"
            nombre = "Ventilador Int 50x20"
        End Sub
    End Class

    'Ventilador Inferior Izquierdo Interno Frontal
    Public Class VentiladorIntIzq15x20F
        Inherits VentiladorIntIzqFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VD"
            nombre = "Ventilador Int 15x20"
        End Sub
    End Class

    Public Class VentiladorIntIzq50x20F
        Inherits VentiladorIntIzqFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VG"
            nombre = "Ventilador Int 50x20"
        End Sub
    End Class

#End Region

#Region "Ventilador Inferior Derecho Interno"

    'Ventilador Inferior Derecho Interno Posterior
    Public Class VentiladorIntDer15x20D
        Inherits VentiladorIntDerPosterior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VD"
            nombre = "Ventilador Int 15x20"
        End Sub
    End Class

    Public Class VentiladorIntDer50x20D
        Inherits VentiladorIntDerPosterior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VG"
            nombre = "Ventilador Int 50x20"
        End Sub
    End Class

    'Ventilador Inferior Derecho Interno Frontal
    Public Class VentiladorIntDer15x20F
        Inherits VentiladorIntDerFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VD"
            nombre = "Ventilador Int 15x20"
        End Sub
    End Class

    Public Class VentiladorIntDer50x20F
        Inherits VentiladorIntDerFrontal

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "VG"
            nombre = "Ventilador Int 50x20"
        End Sub
    End Class
#End Region

#End Region

#Region "Bolsillo"

#Region "Bolsillo Derecho"
    Public Class TapaBolsilloDerecho1
        Inherits BolsilloDerecho1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "TB"
            nombre = "Tapa de Bolsillo"
        End Sub
    End Class

    Public Class TapaBolsilloDerecho2
        Inherits BolsilloDerecho2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "TB"
            nombre = "Tapa de Bolsillo"
        End Sub
    End Class
#End Region

#Region "Bolsillo Izquierdo"
    Public Class TapaBolsilloIzquierdo1
        Inherits BolsilloIzquierdo1

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "TB"
            nombre = "Tapa de Bolsillo"
        End Sub
    End Class

    Public Class TapaBolsilloIzquierdo2
        Inherits BolsilloIzquierdo2

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "TB"
            nombre = "Tapa de Bolsillo"
        End Sub
    End Class
#End Region

#End Region

#Region "Tunel"
    Public Class LargueroDeTunel
        Inherits Tunel

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "TL"
            nombre = "Larguero de Tunel"
        End Sub
    End Class

    Public Class RefuerzoPlatina
        Inherits Tunel

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "FT"
            nombre = "Refuerzo Platina"
        End Sub
    End Class

    Public Class PlatinaDeTunel
        Inherits Tunel

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "NT"
            nombre = "Platina de Tunel"
        End Sub
    End Class

    Public Class RefuerzoLargueroDeTunel
        Inherits Tunel

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "RR"
            nombre = "Refuerzo Int. Larguero de Tunel"
        End Sub
    End Class
#End Region

#Region "Interior"
    Public Class PalosYPuntillas
        Inherits Interior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "NA"
            nombre = "Palos y Puntillas"
        End Sub
    End Class

    Public Class ZunchosAdheridos
        Inherits Interior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "ZA"
            nombre = "Zunchos Adheridos"
        End Sub
    End Class
#End Region

#Region "Anillos"
    Public Class AnillosSujecionCargaPanelIzquierdo
        Inherits PanelIzquierdo

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AC"
            nombre = "Anillos Sujecion de Carga"
        End Sub
    End Class

    Public Class AnillosSujecionCargaPanelDerecho
        Inherits PanelDerecho

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AC"
            nombre = "Anillos Sujecion de Carga"
        End Sub
    End Class
#End Region

#Region "OpenTop"
    Public Class OjaleteCarpaPanelDerecho
        Inherits VigaLateralDerechaSuperior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "LC"
            nombre = "Ojalete Carpa"
        End Sub
    End Class

    Public Class OjaleteCarpaPanelIzquierdo
        Inherits VigaLateralIzquierdaSuperior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "LC"
            nombre = "Ojalete Carpa"
        End Sub
    End Class

    Public Class AlambreLona
        Inherits Techo

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "AO"
            nombre = "Alambre de Lona"
        End Sub
    End Class

    Public Class PasadorOpenTop
        Inherits VigaPosteriorSuperior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "PO"
            nombre = "Pasador OpenTop"
        End Sub
    End Class

    Public Class CadenaPasadorOpenTop
        Inherits VigaPosteriorSuperior

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New(P, points, pen, brush)
            codigo = "CA"
            nombre = "Cadena Pasador OpenTop"
        End Sub
    End Class
#End Region

#Region "Enumeradores"
    ''' <summary>
    ''' Values start at 1 because they index sides(). Each In value is its Out value + 6, which
    ''' find_HiddenFaces relies on to swap a face for its interior twin.
    ''' </summary>
    Public Enum Side
        OutBack = 1
        OutLeft = 2
        OutFront = 3
        OutRight = 4
        OutDown = 5
        OutUp = 6
        InBack = 7
        InLeft = 8
        InFront = 9
        InRight = 10
        InDown = 11
        InUp = 12
    End Enum
#End Region

    Private Structure StructSide
        ''' <summary>
        ''' Indices into points(0)…points(7). Visible is recomputed on every paint and read by
        ''' Mouse_Click in between.
        ''' </summary>
        Dim p1, p2, p3, p4 As Long
        Dim Visible As Boolean
    End Structure

End Class
