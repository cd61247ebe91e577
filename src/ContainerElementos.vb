''' <summary>
''' Base parts of the 3D model, built from ContainerPoints' P(...) like the vent bases in Container.vb.
''' posicion is face + height: face D (door end, z = -Depth/2), F (front end), L, R (sides), T (roof),
''' U (base), I (interior); height T (top), H (upper half), G (lower half), B (bottom), X (all), and on
''' T and U faces L, R or X across the width. ubicacion is the first and last section taken, N when
''' only one: sides, roof and base have section 1 at the door end and 2 at the front end; the end
''' faces have columns 1 to 4 from the left side (x = -Width/2) to the right.
''' </summary>
Partial Public Class Container

#Region "Paneles"

    ''' <summary>
    ''' The front end wall. Its quad P(42), P(50), P(55), P(63) is made of the inner corner of each
    ''' front corner fitting's front face: P(42) top left, P(50) bottom left, P(55) bottom right and
    ''' P(63) top right. The panel therefore fills exactly the space framed by the front posts and
    ''' the front beams, and neighbouring parts meet it on shared points rather than on copied
    ''' coordinates.
    ''' </summary>
    Public Class PanelFrontal
        Inherits Elemento

        ''' <summary>
        ''' P is read by index up to P(430) across the types in this class, so the caller's array
        ''' must hold at least 431 points or construction throws IndexOutOfRangeException. Nothing
        ''' here assigns to P or points. points is handed unchanged to each Componente, and pen and
        ''' brush default to Nothing and are passed through as given.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            ' The base constructor runs first, so any value it puts in codigo, nombre, posicion or
            ' ubicacion is overwritten by the assignments that follow.
            MyBase.New()
            ' All four panels share codigo PN and nombre Panel. Only posicion (FX, DX, LX, RX)
            ' with ubicacion tells them apart, so changing one of those can make two panels
            ' indistinguishable.
            codigo = "PN"
            nombre = "Panel"
            posicion = "FX"
            ' Worked reading: FX with 14 is the front end, all heights, columns 1 through 4, which
            ' is the whole end wall.
            ubicacion = "14"

            ' The exterior and interior components use the identical four points, and only the
            ' Side differs (OutFront against InFront). The same face is therefore present in the
            ' outside view and in the view from inside the box.
            componentesExt.Add(New Componente(points, {P(42), P(50), P(55), P(63)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(42), P(50), P(55), P(63)}, Container.Side.InFront, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' The door-end wall as one piece, bounded by P(10), P(18), P(23), P(31), the inner corners of
    ''' the four door-end corner fittings' back faces. Its ubicacion 14 spans all four door-end
    ''' columns, whereas each door leaf below covers only two columns (12 or 34).
    ''' </summary>
    Public Class PanelPosterior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PN"
            nombre = "Panel"
            posicion = "DX"
            ubicacion = "14"

            ' Same pairing as the front panel: one quad, added once as OutBack and once as InBack.
            ' Interior and MantenimientoGeneralInterior add this very outline as InBack too, so
            ' from inside several elements lie on this face.
            componentesExt.Add(New Componente(points, {P(10), P(18), P(23), P(31)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(10), P(18), P(23), P(31)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' The left side wall between the roof and base rails. P(13) and P(19) come from the left faces
    ''' of the door-end top and bottom corner fittings, and P(44) and P(38) come from those of the
    ''' front-end fittings. This is why ubicacion 12 runs from section 1 at the door end to section
    ''' 2 at the front.
    ''' </summary>
    Public Class PanelIzquierdo
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PN"
            nombre = "Panel"
            posicion = "LX"
            ubicacion = "12"

            ' The points go door top, door bottom, front bottom, front top. The right panel lists
            ' its own corners P(35), P(29), P(54), P(60) in the matching sequence.
            componentesExt.Add(New Componente(points, {P(13), P(19), P(44), P(38)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(13), P(19), P(44), P(38)}, Container.Side.InLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Mirror of the left panel on the right side. P(35) and P(29) belong to the right faces of the
    ''' door-end top and bottom right corner fittings, and P(54) and P(60) belong to those of the
    ''' front-end fittings.
    ''' </summary>
    Public Class PanelDerecho
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PN"
            nombre = "Panel"
            posicion = "RX"
            ubicacion = "12"

            componentesExt.Add(New Componente(points, {P(35), P(29), P(54), P(60)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(35), P(29), P(54), P(60)}, Container.Side.InRight, pen, brush))
        End Sub
    End Class

#End Region

#Region "Techo y Piso"

    ''' <summary>
    ''' Roof sheet spanning P(15), P(33), P(58), P(40), the inner corners of the four top corner
    ''' fittings' up faces. The type is MustInherit and assigns no codigo or nombre, so those stay
    ''' as the base constructor leaves them unless a derived type sets them.
    ''' </summary>
    Public MustInherit Class Techo
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "TX"
            ' TX with 12 is the roof across its whole width, from section 1 at the door end to
            ' section 2 at the front.
            ubicacion = "12"

            ' The roof is present from above as OutUp and from inside as InUp, both with the same
            ' outline.
            componentesExt.Add(New Componente(points, {P(15), P(33), P(58), P(40)}, Container.Side.OutUp, pen, brush))
            componentesInt.Add(New Componente(points, {P(15), P(33), P(58), P(40)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

    ' Floor boards are seen from inside only; from below the cross members (TravesanoPiso) cover the
    ' base.
    Public MustInherit Class Piso
        Inherits Elemento

        ''' <summary>
        ''' Like Techo, this MustInherit type sets only posicion, ubicacion and geometry, with no
        ''' codigo or nombre. Its outline P(21), P(27), P(52), P(46) is made of the inner corners of
        ''' the four bottom corner fittings' down faces.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "UX"
            ubicacion = "12"

            ' Only componentesInt receives a face here. componentesExt gets nothing from this
            ' constructor.
            componentesInt.Add(New Componente(points, {P(21), P(27), P(52), P(46)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Exterior counterpart of Piso with its own codigo TP. It uses the identical base outline,
    ''' added only to componentesExt as OutDown.
    ''' </summary>
    Public Class TravesanoPiso
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "TP"
            nombre = "Travesaño de Piso"
            posicion = "UX"
            ubicacion = "12"

            ' This is the same point sequence as Piso's interior face, so the base has one outline
            ' seen from below and one seen from inside.
            componentesExt.Add(New Componente(points, {P(21), P(27), P(52), P(46)}, Container.Side.OutDown, pen, brush))
        End Sub
    End Class

#End Region

#Region "Dados"

    ' A corner fitting shows three faces. Frame parts also carry interior twins, so frame types (FR,
    ' TQ) and openDoor draw them from inside.
    Public Class DadoPosteriorSuperiorIzquierdo
        Inherits Elemento

        ''' <summary>
        ''' P(1) is this fitting's outer vertex and starts each of its three faces. The other points
        ''' reappear elsewhere as corners of the left post (P(9)), the door panel and back beam
        ''' (P(10), P(11)), the side beam (P(12), P(13)) and the roof (P(15)). That sharing is how
        ''' neighbouring parts meet without gaps.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            ' All eight corner fittings share codigo DA. Each one's pair of posicion and ubicacion
            ' (DT, DB, FT or FB with 1N or 4N) is different, and that pair is what identifies a
            ' single fitting.
            codigo = "DA"
            nombre = "Dado"
            posicion = "DT"
            ' DT with 1N reads door end, top, column 1 only, which is the left corner, since
            ' columns count from x = -Width/2.
            ubicacion = "1N"

            ' The faces are added in the order back, left, up, and each face is added first as
            ' exterior and then as interior. Each fitting therefore ends up with three entries in
            ' each list.
            componentesExt.Add(New Componente(points, {P(1), P(9), P(10), P(11)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(1), P(9), P(10), P(11)}, Container.Side.InBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(1), P(12), P(13), P(9)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(1), P(12), P(13), P(9)}, Container.Side.InLeft, pen, brush))
            componentesExt.Add(New Componente(points, {P(1), P(11), P(15), P(12)}, Container.Side.OutUp, pen, brush))
            componentesInt.Add(New Componente(points, {P(1), P(11), P(15), P(12)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Same construction as the left fitting, on vertex P(4), with ubicacion 4N for the rightmost
    ''' column. Its faces give P(30) and P(31) to the back beam and panel, P(32) to the right post,
    ''' P(35) and P(36) to the right side, and P(33) to the roof.
    ''' </summary>
    Public Class DadoPosteriorSuperiorDerecho
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "DA"
            nombre = "Dado"
            posicion = "DT"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(4), P(30), P(31), P(32)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(4), P(30), P(31), P(32)}, Container.Side.InBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(4), P(32), P(35), P(36)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(4), P(32), P(35), P(36)}, Container.Side.InRight, pen, brush))
            componentesExt.Add(New Componente(points, {P(4), P(30), P(33), P(36)}, Container.Side.OutUp, pen, brush))
            componentesInt.Add(New Componente(points, {P(4), P(30), P(33), P(36)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Bottom-left door-end corner on vertex P(2), with posicion DB. Its third face is a down face
    ''' (OutDown/InDown) instead of an up face. P(17) and P(18) feed the bottom back beam, P(16) the
    ''' left post, P(19) and P(20) the bottom left beam, and P(21) the floor and its cross members.
    ''' </summary>
    Public Class DadoPosteriorInferiorIzquierdo
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "DA"
            nombre = "Dado"
            posicion = "DB"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(2), P(16), P(18), P(17)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(2), P(16), P(18), P(17)}, Container.Side.InBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(2), P(16), P(19), P(20)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(2), P(16), P(19), P(20)}, Container.Side.InLeft, pen, brush))
            componentesExt.Add(New Componente(points, {P(2), P(17), P(21), P(20)}, Container.Side.OutDown, pen, brush))
            componentesInt.Add(New Componente(points, {P(2), P(17), P(21), P(20)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Bottom-right door-end corner on vertex P(3). P(25) is shared with the right post, P(23) and
    ''' P(24) with the bottom back beam, P(28) and P(29) with the bottom right beam, and P(27) with
    ''' the floor.
    ''' </summary>
    Public Class DadoPosteriorInferiorDerecho
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "DA"
            nombre = "Dado"
            posicion = "DB"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(3), P(25), P(23), P(24)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(3), P(25), P(23), P(24)}, Container.Side.InBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(3), P(25), P(29), P(28)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(3), P(25), P(29), P(28)}, Container.Side.InRight, pen, brush))
            componentesExt.Add(New Componente(points, {P(3), P(24), P(27), P(28)}, Container.Side.OutDown, pen, brush))
            componentesInt.Add(New Componente(points, {P(3), P(24), P(27), P(28)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Front-end top-left corner on vertex P(5), with posicion FT. It differs from the door-end
    ''' fittings in using OutFront/InFront for its end face. P(42) and P(43) start the front panel
    ''' and front top beam, P(41) the front left post, and P(37), P(38) and P(40) the left rail,
    ''' left side and roof.
    ''' </summary>
    Public Class DadoFrontalrSuperiorIzquierdo
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "DA"
            nombre = "Dado"
            posicion = "FT"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(5), P(41), P(42), P(43)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(5), P(41), P(42), P(43)}, Container.Side.InFront, pen, brush))
            componentesExt.Add(New Componente(points, {P(5), P(41), P(38), P(37)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(5), P(41), P(38), P(37)}, Container.Side.InLeft, pen, brush))
            componentesExt.Add(New Componente(points, {P(5), P(43), P(40), P(37)}, Container.Side.OutUp, pen, brush))
            componentesInt.Add(New Componente(points, {P(5), P(43), P(40), P(37)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Front-end top-right corner on vertex P(8), FT with 4N. P(62), P(63) and P(64) go to the
    ''' front beam, panel and post, and P(58), P(60) and P(61) go to the roof and the right top
    ''' rail.
    ''' </summary>
    Public Class DadoFrontalSuperiorDerecho
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "DA"
            nombre = "Dado"
            posicion = "FT"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(8), P(62), P(63), P(64)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(8), P(62), P(63), P(64)}, Container.Side.InFront, pen, brush))
            componentesExt.Add(New Componente(points, {P(8), P(64), P(60), P(61)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(8), P(64), P(60), P(61)}, Container.Side.InRight, pen, brush))
            componentesExt.Add(New Componente(points, {P(8), P(62), P(58), P(61)}, Container.Side.OutUp, pen, brush))
            componentesInt.Add(New Componente(points, {P(8), P(62), P(58), P(61)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Front-end bottom-left corner on vertex P(6), FB with 1N. P(48), P(49) and P(50) go to the
    ''' front post, beam and panel, P(44) and P(45) to the left bottom rail, and P(46) to the floor.
    ''' </summary>
    Public Class DadoFrontalInferiorIzquierdo
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "DA"
            nombre = "Dado"
            posicion = "FB"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(6), P(48), P(50), P(49)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(6), P(48), P(50), P(49)}, Container.Side.InFront, pen, brush))
            componentesExt.Add(New Componente(points, {P(6), P(48), P(44), P(45)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(6), P(48), P(44), P(45)}, Container.Side.InLeft, pen, brush))
            componentesExt.Add(New Componente(points, {P(6), P(49), P(46), P(45)}, Container.Side.OutDown, pen, brush))
            componentesInt.Add(New Componente(points, {P(6), P(49), P(46), P(45)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Front-end bottom-right corner on vertex P(7), FB with 4N. P(55), P(56) and P(57) go to the
    ''' front panel, beam and post, P(53) and P(54) to the right bottom rail, and P(52) to the
    ''' floor.
    ''' </summary>
    Public Class DadoFrontalInferiorDerecho
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "DA"
            nombre = "Dado"
            posicion = "FB"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(7), P(57), P(55), P(56)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(7), P(57), P(55), P(56)}, Container.Side.InFront, pen, brush))
            componentesExt.Add(New Componente(points, {P(7), P(57), P(54), P(53)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(7), P(57), P(54), P(53)}, Container.Side.InRight, pen, brush))
            componentesExt.Add(New Componente(points, {P(7), P(56), P(52), P(53)}, Container.Side.OutDown, pen, brush))
            componentesInt.Add(New Componente(points, {P(7), P(56), P(52), P(53)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

#End Region

#Region "Postes"

    ''' <summary>
    ''' Left door-end corner post, with a back face and a left face that share the edge P(9)–P(16).
    ''' P(9) is a vertex of the top-left corner fitting and P(16) one of the bottom-left fitting, so
    ''' the post runs between them. Its back face is the same quad BarraJL uses.
    ''' </summary>
    Public Class PostePosteriorIzquierdo
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            ' All four posts share codigo PC, and posicion DX or FX with column 1N or 4N keeps
            ' them distinct.
            codigo = "PC"
            nombre = "Poste"
            posicion = "DX"
            ' DX with 1N reads door end, full height, column 1.
            ubicacion = "1N"

            ' The back and left faces are each added once as exterior and once as interior, so the
            ' post appears from both views, like the other frame parts.
            componentesExt.Add(New Componente(points, {P(9), P(16), P(18), P(10)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(9), P(16), P(18), P(10)}, Container.Side.InBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(9), P(16), P(19), P(13)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(9), P(16), P(19), P(13)}, Container.Side.InLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Right door-end post on the edge P(32)–P(25), between the top-right and bottom-right
    ''' fittings. Its back quad is exactly the one BarraJR uses.
    ''' </summary>
    Public Class PostePosteriorDerecho
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PC"
            nombre = "Poste"
            posicion = "DX"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(32), P(25), P(23), P(31)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(32), P(25), P(23), P(31)}, Container.Side.InBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(32), P(25), P(29), P(35)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(32), P(25), P(29), P(35)}, Container.Side.InRight, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Front-left post on the edge P(41)–P(48), whose end points belong to the front top-left and
    ''' bottom-left corner fittings. It has a front face and a left face.
    ''' </summary>
    Public Class PosteFrontalIzquierdo
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PC"
            nombre = "Poste"
            posicion = "FX"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(41), P(48), P(50), P(42)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(41), P(48), P(50), P(42)}, Container.Side.InFront, pen, brush))
            componentesExt.Add(New Componente(points, {P(41), P(48), P(44), P(38)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(41), P(48), P(44), P(38)}, Container.Side.InLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Front-right post on the edge P(64)–P(57), between the front top-right and bottom-right
    ''' fittings. It has a front face and a right face.
    ''' </summary>
    Public Class PosteFrontalDerecho
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PC"
            nombre = "Poste"
            posicion = "FX"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(64), P(57), P(55), P(63)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(64), P(57), P(55), P(63)}, Container.Side.InFront, pen, brush))
            componentesExt.Add(New Componente(points, {P(64), P(57), P(54), P(60)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(64), P(57), P(54), P(60)}, Container.Side.InRight, pen, brush))
        End Sub
    End Class

#End Region

#Region "Vigas"

    ''' <summary>
    ''' Top door-end beam from P(11)/P(10) at the left corner fitting to P(31)/P(30) at the right
    ''' one, with a back face and an up face. Its up face is the same quad as
    ''' PlatinaExtensionPosterior. Its back face is also added by RefuerzoIntVigaPosteriorSuperior,
    ''' interior only.
    ''' </summary>
    Public Class VigaPosteriorSuperior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            ' The eight beams share codigo VI. Their posicion and ubicacion pairs (DT, DB, FT, FB
            ' with 14; LT, LB, RT, RB with 12) are all different.
            codigo = "VI"
            nombre = "Viga"
            posicion = "DT"
            ' 14 means the beam spans all four end columns. Side beams use 12 instead, because
            ' they run along sections.
            ubicacion = "14"

            componentesExt.Add(New Componente(points, {P(11), P(10), P(31), P(30)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(11), P(10), P(31), P(30)}, Container.Side.InBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(11), P(15), P(33), P(30)}, Container.Side.OutUp, pen, brush))
            componentesInt.Add(New Componente(points, {P(11), P(15), P(33), P(30)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Bottom door-end beam between P(17)/P(18) and P(23)/P(24), with a back face and a down face.
    ''' Its down face has the same four corners as PlacaGolpeo's interior quad, listed in a
    ''' different order.
    ''' </summary>
    Public Class VigaPosteriorInferior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VI"
            nombre = "Viga"
            posicion = "DB"
            ubicacion = "14"

            componentesExt.Add(New Componente(points, {P(17), P(18), P(23), P(24)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(17), P(18), P(23), P(24)}, Container.Side.InBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(17), P(21), P(27), P(24)}, Container.Side.OutDown, pen, brush))
            componentesInt.Add(New Componente(points, {P(17), P(21), P(27), P(24)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Top front beam between P(43)/P(42) and P(63)/P(62). Its up face is the same quad as
    ''' PlatinaExtensionFrontal. Its front face is repeated, interior only, by
    ''' RefuerzoIntVigaFrontalSuperior.
    ''' </summary>
    Public Class VigaFrontalSuperior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VI"
            nombre = "Viga"
            posicion = "FT"
            ubicacion = "14"

            componentesExt.Add(New Componente(points, {P(43), P(42), P(63), P(62)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(43), P(42), P(63), P(62)}, Container.Side.InFront, pen, brush))
            componentesExt.Add(New Componente(points, {P(43), P(40), P(58), P(62)}, Container.Side.OutUp, pen, brush))
            componentesInt.Add(New Componente(points, {P(43), P(40), P(58), P(62)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Bottom front beam between P(49)/P(50) and P(55)/P(56), with a front face and a down face.
    ''' RefuerzoIntVigaFrontalInferior repeats its front face from inside.
    ''' </summary>
    Public Class VigaFrontalInferior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VI"
            nombre = "Viga"
            posicion = "FB"
            ubicacion = "14"

            componentesExt.Add(New Componente(points, {P(49), P(50), P(55), P(56)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(49), P(50), P(55), P(56)}, Container.Side.InFront, pen, brush))
            componentesExt.Add(New Componente(points, {P(49), P(46), P(52), P(56)}, Container.Side.OutDown, pen, brush))
            componentesInt.Add(New Componente(points, {P(49), P(46), P(52), P(56)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Left top side rail, LT with 12, running from the door-end top-left fitting (P(12), P(13)) to
    ''' the front one (P(38), P(37)). RefuerzoIntVigaLateralIzquierdaSuperior repeats its left face
    ''' from inside.
    ''' </summary>
    Public Class VigaLateralIzquierdaSuperior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VI"
            nombre = "Viga"
            posicion = "LT"
            ubicacion = "12"

            componentesExt.Add(New Componente(points, {P(12), P(13), P(38), P(37)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(12), P(13), P(38), P(37)}, Container.Side.InLeft, pen, brush))
            componentesExt.Add(New Componente(points, {P(12), P(15), P(40), P(37)}, Container.Side.OutUp, pen, brush))
            componentesInt.Add(New Componente(points, {P(12), P(15), P(40), P(37)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Left bottom side rail, LB with 12, from P(20), P(19) at the door end to P(44), P(45) at the
    ''' front. Its down face shares P(21) and P(46) with the floor outline.
    ''' </summary>
    Public Class VigaLateralIzquierdaInferior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VI"
            nombre = "Viga"
            posicion = "LB"
            ubicacion = "12"

            componentesExt.Add(New Componente(points, {P(20), P(19), P(44), P(45)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(20), P(19), P(44), P(45)}, Container.Side.InLeft, pen, brush))
            componentesExt.Add(New Componente(points, {P(20), P(21), P(46), P(45)}, Container.Side.OutDown, pen, brush))
            componentesInt.Add(New Componente(points, {P(20), P(21), P(46), P(45)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Right top side rail, RT with 12, from P(36), P(35) at the door end to P(60), P(61) at the
    ''' front. RefuerzoIntVigaLateralDerechaSuperior repeats its right face from inside.
    ''' </summary>
    Public Class VigaLateralDerechaSuperior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VI"
            nombre = "Viga"
            posicion = "RT"
            ubicacion = "12"

            componentesExt.Add(New Componente(points, {P(36), P(35), P(60), P(61)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(36), P(35), P(60), P(61)}, Container.Side.InRight, pen, brush))
            componentesExt.Add(New Componente(points, {P(36), P(33), P(58), P(61)}, Container.Side.OutUp, pen, brush))
            componentesInt.Add(New Componente(points, {P(36), P(33), P(58), P(61)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Right bottom side rail, RB with 12, from P(28), P(29) to P(54), P(53). Its down face shares
    ''' P(27) and P(52) with the floor outline.
    ''' </summary>
    Public Class VigaLateralDerechaInferior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VI"
            nombre = "Viga"
            posicion = "RB"
            ubicacion = "12"

            componentesExt.Add(New Componente(points, {P(28), P(29), P(54), P(53)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(28), P(29), P(54), P(53)}, Container.Side.InRight, pen, brush))
            componentesExt.Add(New Componente(points, {P(28), P(27), P(52), P(53)}, Container.Side.OutDown, pen, brush))
            componentesInt.Add(New Componente(points, {P(28), P(27), P(52), P(53)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

#End Region

#Region "Puertas"

    ' Closed, the leaf fills the door end up to the middle line P(181)-P(182); the interior component
    ' is the leaf swung open about its hinges, seen with openDoor.
    Public Class PanelPuertaIzquierdo
        Inherits Elemento

        ''' <summary>
        ''' Ubicacion 12 here means door-end columns 1 to 2, the left half. The hinge edge
        ''' P(10)–P(18) is in both the closed exterior quad and the open interior quad; only the
        ''' free edge changes, from the middle line to P(184), P(183).
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            ' Both leaves share codigo PU and posicion DX, so ubicacion (12 or 34) is what tells
            ' left from right.
            codigo = "PU"
            nombre = "Panel de Puerta"
            posicion = "DX"
            ubicacion = "12"

            componentesExt.Add(New Componente(points, {P(10), P(18), P(182), P(181)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(10), P(18), P(184), P(183)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Right leaf, columns 3 to 4. The exterior quad goes from the middle line P(181), P(182) to
    ''' the right inner corners P(23), P(31). The interior quad starts at that same hinge edge
    ''' P(31), P(23) and ends at P(186), P(185). In both leaves the frame points kept in the
    ''' interior quad are therefore the hinge edge.
    ''' </summary>
    Public Class PanelPuertaDerecho
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PU"
            nombre = "Panel de Puerta"
            posicion = "DX"
            ubicacion = "34"

            componentesExt.Add(New Componente(points, {P(181), P(182), P(23), P(31)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(31), P(23), P(186), P(185)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Exterior only. Its quad is exactly the back face of PostePosteriorIzquierdo, so from outside
    ''' both elements lie on that outline. Its posicion and ubicacion (DX, 1N) also equal the
    ''' post's, and only codigo BJ separates them.
    ''' </summary>
    Public Class BarraJL
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BJ"
            nombre = "Barra J"
            posicion = "DX"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(9), P(16), P(18), P(10)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Right counterpart of BarraJL. It uses the back quad of PostePosteriorDerecho and its DX 4N
    ''' position, and differs from the post only in codigo.
    ''' </summary>
    Public Class BarraJR
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BJ"
            nombre = "Barra J"
            posicion = "DX"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(32), P(25), P(23), P(31)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ' Hinges are numbered from the top.
    Public Class BisagraPosteriorIzquierda1
        Inherits Elemento

        ''' <summary>
        ''' DT with 1N is the top hinge on the left door edge. Hinges 1 to 4 map to heights T, H, G
        ''' and B in that order. For example, hinge 3 further down is DG, the lower half.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BI"
            nombre = "Bisagra"
            posicion = "DT"
            ubicacion = "1N"

            ' Each hinge is a single exterior quad on four consecutive P indices. The left hinges
            ' take P(65) to P(80) in blocks of four, and the right ones take P(81) to P(96).
            componentesExt.Add(New Componente(points, {P(65), P(66), P(67), P(68)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Second left hinge, in the upper half (DH), on P(69) to P(72).
    ''' </summary>
    Public Class BisagraPosteriorIzquierda2
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BI"
            nombre = "Bisagra"
            posicion = "DH"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(69), P(70), P(71), P(72)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Third left hinge, in the lower half (DG), on P(73) to P(76).
    ''' </summary>
    Public Class BisagraPosteriorIzquierda3
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BI"
            nombre = "Bisagra"
            posicion = "DG"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(73), P(74), P(75), P(76)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Bottom left hinge, DB, on P(77) to P(80), the last block of the left edge.
    ''' </summary>
    Public Class BisagraPosteriorIzquierda4
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BI"
            nombre = "Bisagra"
            posicion = "DB"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(77), P(78), P(79), P(80)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Top hinge on the right door edge: column 4, height T, on P(81) to P(84).
    ''' </summary>
    Public Class BisagraPosteriorDerecha1
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BI"
            nombre = "Bisagra"
            posicion = "DT"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(81), P(82), P(83), P(84)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Second right hinge, DH with 4N, on P(85) to P(88).
    ''' </summary>
    Public Class BisagraPosteriorDerecha2
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BI"
            nombre = "Bisagra"
            posicion = "DH"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(85), P(86), P(87), P(88)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Third right hinge, DG with 4N, on P(89) to P(92).
    ''' </summary>
    Public Class BisagraPosteriorDerecha3
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BI"
            nombre = "Bisagra"
            posicion = "DG"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(89), P(90), P(91), P(92)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Bottom right hinge, DB with 4N, on P(93) to P(96).
    ''' </summary>
    Public Class BisagraPosteriorDerecha4
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BI"
            nombre = "Bisagra"
            posicion = "DB"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(93), P(94), P(95), P(96)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ' Locking gear is numbered from the left door edge (x = -Width/2) to the right one.
    Public Class UñaSuperior1
        Inherits Elemento

        ''' <summary>
        ''' DT with 1N is the top of column 1. The four upper catches take P(97) to P(112) and the
        ''' four lower ones take P(113) to P(128), with four consecutive indices each, in column
        ''' order 1 to 4.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "UN"
            nombre = "Uña"
            posicion = "DT"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(97), P(98), P(99), P(100)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Upper catch in column 2, on P(101) to P(104).
    ''' </summary>
    Public Class UñaSuperior2
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "UN"
            nombre = "Uña"
            posicion = "DT"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(101), P(102), P(103), P(104)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Upper catch in column 3, on P(105) to P(108).
    ''' </summary>
    Public Class UñaSuperior3
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "UN"
            nombre = "Uña"
            posicion = "DT"
            ubicacion = "3N"

            componentesExt.Add(New Componente(points, {P(105), P(106), P(107), P(108)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Upper catch in column 4, the right door edge, on P(109) to P(112).
    ''' </summary>
    Public Class UñaSuperior4
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "UN"
            nombre = "Uña"
            posicion = "DT"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(109), P(110), P(111), P(112)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Lower catch in column 1, with posicion DB, on P(113) to P(116).
    ''' </summary>
    Public Class UñaInferior1
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "UN"
            nombre = "Uña"
            posicion = "DB"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(113), P(114), P(115), P(116)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Lower catch in column 2, on P(117) to P(120).
    ''' </summary>
    Public Class UñaInferior2
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "UN"
            nombre = "Uña"
            posicion = "DB"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(117), P(118), P(119), P(120)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Lower catch in column 3, on P(121) to P(124).
    ''' </summary>
    Public Class UñaInferior3
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "UN"
            nombre = "Uña"
            posicion = "DB"
            ubicacion = "3N"

            componentesExt.Add(New Componente(points, {P(121), P(122), P(123), P(124)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Lower catch in column 4, on P(125) to P(128).
    ''' </summary>
    Public Class UñaInferior4
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "UN"
            nombre = "Uña"
            posicion = "DB"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(125), P(126), P(127), P(128)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Full-height (DX) locking bar in column 1. Bars 1 to 4 take P(129) to P(144), four points
    ''' each, and Escalera borrows points from bars 3 and 4.
    ''' </summary>
    Public Class BarraDeCierre1
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BC"
            nombre = "Barra de Cierre"
            posicion = "DX"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(129), P(130), P(131), P(132)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Locking bar in column 2, on P(133) to P(136).
    ''' </summary>
    Public Class BarraDeCierre2
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BC"
            nombre = "Barra de Cierre"
            posicion = "DX"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(133), P(134), P(135), P(136)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Locking bar in column 3, on P(137) to P(140). Escalera reuses P(139) and P(140).
    ''' </summary>
    Public Class BarraDeCierre3
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BC"
            nombre = "Barra de Cierre"
            posicion = "DX"
            ubicacion = "3N"

            componentesExt.Add(New Componente(points, {P(137), P(138), P(139), P(140)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Locking bar in column 4, on P(141) to P(144). Escalera reuses P(141) and P(142).
    ''' </summary>
    Public Class BarraDeCierre4
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BC"
            nombre = "Barra de Cierre"
            posicion = "DX"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(141), P(142), P(143), P(144)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Handle in the lower half (DG) of column 1. Handles 1 to 4 take P(145) to P(160), four each.
    ''' </summary>
    Public Class Manija1
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "MN"
            nombre = "Manija"
            posicion = "DG"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(145), P(146), P(147), P(148)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Handle in column 2, on P(149) to P(152). SeguroPuerta reuses the last two of these points.
    ''' </summary>
    Public Class Manija2
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "MN"
            nombre = "Manija"
            posicion = "DG"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(149), P(150), P(151), P(152)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Handle in column 3, on P(153) to P(156). SeguroPuerta reuses the first two of these points.
    ''' </summary>
    Public Class Manija3
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "MN"
            nombre = "Manija"
            posicion = "DG"
            ubicacion = "3N"

            componentesExt.Add(New Componente(points, {P(153), P(154), P(155), P(156)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Handle in column 4, on P(157) to P(160).
    ''' </summary>
    Public Class Manija4
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "MN"
            nombre = "Manija"
            posicion = "DG"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(157), P(158), P(159), P(160)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Lower-half (DG) keeper base in column 1, on P(161) to P(164). The four sets run in column
    ''' order through P(176).
    ''' </summary>
    Public Class ConjuntoBaseRetenedor1
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "CR"
            nombre = "Conjunto Base Retenedor"
            posicion = "DG"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(161), P(162), P(163), P(164)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Keeper base in column 2, on P(165) to P(168).
    ''' </summary>
    Public Class ConjuntoBaseRetenedor2
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "CR"
            nombre = "Conjunto Base Retenedor"
            posicion = "DG"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(165), P(166), P(167), P(168)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Keeper base in column 3, on P(169) to P(172).
    ''' </summary>
    Public Class ConjuntoBaseRetenedor3
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "CR"
            nombre = "Conjunto Base Retenedor"
            posicion = "DG"
            ubicacion = "3N"

            componentesExt.Add(New Componente(points, {P(169), P(170), P(171), P(172)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Keeper base in column 4, on P(173) to P(176).
    ''' </summary>
    Public Class ConjuntoBaseRetenedor4
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "CR"
            nombre = "Conjunto Base Retenedor"
            posicion = "DG"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(173), P(174), P(175), P(176)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Built from P(151), P(152), the last two points of Manija2, and P(153), P(154), the first two
    ''' of Manija3. Its outline therefore bridges the handles of columns 2 and 3, which matches
    ''' ubicacion 23.
    ''' </summary>
    Public Class SeguroPuerta
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "SP"
            nombre = "Seguro de Puerta"
            posicion = "DG"
            ubicacion = "23"

            componentesExt.Add(New Componente(points, {P(151), P(152), P(153), P(154)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Full height, columns 2 to 3, which is the middle of the door end where the two leaves meet.
    ''' It is a single exterior quad on P(177) to P(180).
    ''' </summary>
    Public Class EmpaqueYPlatina
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "EM"
            nombre = "Empaque y Platina"
            posicion = "DX"
            ubicacion = "23"

            componentesExt.Add(New Componente(points, {P(177), P(178), P(179), P(180)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ' The plate and the three marking strips beside it.
    Public Class PlacaCSC
        Inherits Elemento

        ''' <summary>
        ''' DH with 34 is the upper half of columns 3 to 4, which is on the right leaf.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "CS"
            nombre = "Placa CSC"
            posicion = "DH"
            ubicacion = "34"

            ' Four exterior quads, all on OutBack and all owned by this one element: P(195) to
            ' P(198), then three consecutive blocks from P(403) to P(414).
            componentesExt.Add(New Componente(points, {P(195), P(196), P(197), P(198)}, Container.Side.OutBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(403), P(404), P(405), P(406)}, Container.Side.OutBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(407), P(408), P(409), P(410)}, Container.Side.OutBack, pen, brush))
            componentesExt.Add(New Componente(points, {P(411), P(412), P(413), P(414)}, Container.Side.OutBack, pen, brush))
        End Sub
    End Class

    ' The threshold plate over the door sill, seen from inside.
    Public Class PlacaGolpeo
        Inherits Elemento

        ''' <summary>
        ''' DB with 14 is the bottom of the door end across all four columns.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PG"
            nombre = "Placa de Golpeo"
            posicion = "DB"
            ubicacion = "14"

            ' Only an interior InDown face is added. Its corners P(17), P(24), P(27), P(21) are
            ' those of VigaPosteriorInferior's down face.
            componentesInt.Add(New Componente(points, {P(17), P(24), P(27), P(21)}, Container.Side.InDown, pen, brush))
        End Sub
    End Class

#End Region

#Region "Placas de Refuerzo y Platinas"

    ''' <summary>
    ''' Roof plate at the left door-end corner. The quad starts at P(1), the outer vertex of the
    ''' top-left door-end fitting, and is present only from above (OutUp). TL with 1N reads roof,
    ''' left strip, section 1.
    ''' </summary>
    Public Class PlacaRefuerzoPosteriorIzquierda
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PR"
            nombre = "Placa de Refuerzo"
            posicion = "TL"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(1), P(239), P(240), P(241)}, Container.Side.OutUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Starts at P(4), the top-right door-end fitting's vertex. TR with 1N is the right strip of
    ''' the roof at the door end.
    ''' </summary>
    Public Class PlacaRefuerzoPosteriorDerecha
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PR"
            nombre = "Placa de Refuerzo"
            posicion = "TR"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(4), P(242), P(243), P(244)}, Container.Side.OutUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Starts at P(5), the front top-left fitting's vertex. TL with 2N is the left strip at the
    ''' front section.
    ''' </summary>
    Public Class PlacaRefuerzoFrontalIzquierda
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PR"
            nombre = "Placa de Refuerzo"
            posicion = "TL"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(5), P(245), P(246), P(247)}, Container.Side.OutUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Starts at P(8), the front top-right fitting's vertex. TR with 2N is the right strip at the
    ''' front.
    ''' </summary>
    Public Class PlacaRefuerzoFrontalDerecha
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PR"
            nombre = "Placa de Refuerzo"
            posicion = "TR"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(8), P(248), P(249), P(250)}, Container.Side.OutUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Exterior only, on exactly the up face of VigaPosteriorSuperior. TX with 1N is the roof
    ''' across the full width at the door-end section.
    ''' </summary>
    Public Class PlatinaExtensionPosterior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PE"
            nombre = "Platina de Extension"
            posicion = "TX"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(11), P(15), P(33), P(30)}, Container.Side.OutUp, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Exterior only, on exactly the up face of VigaFrontalSuperior. TX with 2N is the full roof
    ''' width at the front section.
    ''' </summary>
    Public Class PlatinaExtensionFrontal
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "PE"
            nombre = "Platina de Extension"
            posicion = "TX"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(43), P(40), P(58), P(62)}, Container.Side.OutUp, pen, brush))
        End Sub
    End Class

#End Region

#Region "Ventiladores"

    ''' <summary>
    ''' MustInherit, with no codigo or nombre assigned. It fixes only LT with 1N (left side, top,
    ''' door-end section) and the exterior quad P(215) to P(218).
    ''' </summary>
    Public MustInherit Class VentiladorExtIzqPosteior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "LT"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(215), P(216), P(217), P(218)}, Container.Side.OutLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Left side front vent, LT with 2N, on P(219) to P(222), exterior only.
    ''' </summary>
    Public MustInherit Class VentiladorExtIzqFrontal
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "LT"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(219), P(220), P(221), P(222)}, Container.Side.OutLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Interior view of the left front vent. It uses the same four points as
    ''' VentiladorExtIzqFrontal, taken in reverse from P(222) down to P(219), as InLeft.
    ''' </summary>
    Public MustInherit Class VentiladorIntIzqFrontal
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "LT"
            ubicacion = "2N"

            componentesInt.Add(New Componente(points, {P(222), P(221), P(220), P(219)}, Container.Side.InLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Right side, door-end section, interior only, with P(202) down to P(199) in descending order.
    ''' </summary>
    Public MustInherit Class VentiladorIntDerPosterior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "RT"
            ubicacion = "1N"

            componentesInt.Add(New Componente(points, {P(202), P(201), P(200), P(199)}, Container.Side.InRight, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Right side, front section, interior only, with P(206) down to P(203) in descending order.
    ''' </summary>
    Public MustInherit Class VentiladorIntDerFrontal
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            posicion = "RT"
            ubicacion = "2N"

            componentesInt.Add(New Componente(points, {P(206), P(205), P(204), P(203)}, Container.Side.InRight, pen, brush))
        End Sub
    End Class

#End Region

#Region "Bolsillos"

    ''' <summary>
    ''' RB with 1N is the bottom of the right side in the door-end section. The right pair uses
    ''' P(207) to P(214) and the left pair uses P(223) to P(230), four each, exterior only.
    ''' </summary>
    Public Class BolsilloDerecho1
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BO"
            nombre = "Bolsillo"
            posicion = "RB"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(207), P(208), P(209), P(210)}, Container.Side.OutRight, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Right side pocket in the front section (2N), on P(211) to P(214).
    ''' </summary>
    Public Class BolsilloDerecho2
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BO"
            nombre = "Bolsillo"
            posicion = "RB"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(211), P(212), P(213), P(214)}, Container.Side.OutRight, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Left side pocket, LB with 1N, at the door end, on P(223) to P(226).
    ''' </summary>
    Public Class BolsilloIzquierdo1
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BO"
            nombre = "Bolsillo"
            posicion = "LB"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(223), P(224), P(225), P(226)}, Container.Side.OutLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Left side pocket at the front section, on P(227) to P(230).
    ''' </summary>
    Public Class BolsilloIzquierdo2
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "BO"
            nombre = "Bolsillo"
            posicion = "LB"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(227), P(228), P(229), P(230)}, Container.Side.OutLeft, pen, brush))
        End Sub
    End Class

#End Region

#Region "Oficina"

    ''' <summary>
    ''' RH with 1N is the upper half of the right side at the door end. The four windows take P(415)
    ''' to P(430).
    ''' </summary>
    Public Class VentanaDerechaPosterior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VN"
            nombre = "Ventana"
            posicion = "RH"
            ubicacion = "1N"

            ' The same quad is added as OutRight and InRight, so the window is present in both
            ' views.
            componentesExt.Add(New Componente(points, {P(415), P(416), P(417), P(418)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(415), P(416), P(417), P(418)}, Container.Side.InRight, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Right side window in the front section, on P(419) to P(422), in both views.
    ''' </summary>
    Public Class VentanaDerechaFrontal
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VN"
            nombre = "Ventana"
            posicion = "RH"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(419), P(420), P(421), P(422)}, Container.Side.OutRight, pen, brush))
            componentesInt.Add(New Componente(points, {P(419), P(420), P(421), P(422)}, Container.Side.InRight, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Left side window at the door end, LH with 1N, on P(423) to P(426), as OutLeft and InLeft.
    ''' </summary>
    Public Class VentanaIzquierdaPosterior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VN"
            nombre = "Ventana"
            posicion = "LH"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(423), P(424), P(425), P(426)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(423), P(424), P(425), P(426)}, Container.Side.InLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Left side window at the front, on P(427) to P(430).
    ''' </summary>
    Public Class VentanaIzquierdaFrontal
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VN"
            nombre = "Ventana"
            posicion = "LH"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(427), P(428), P(429), P(430)}, Container.Side.OutLeft, pen, brush))
            componentesInt.Add(New Componente(points, {P(427), P(428), P(429), P(430)}, Container.Side.InLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Interior lining with the front panel's outline P(42), P(50), P(55), P(63) and only an
    ''' InFront face. From inside it lies on the same quad as PanelFrontal's interior component.
    ''' </summary>
    Public Class ForroInteriorPanelMaderaFrontal
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "FM"
            nombre = "Forro Interior Panel Madera"
            posicion = "FX"
            ubicacion = "14"

            componentesInt.Add(New Componente(points, {P(42), P(50), P(55), P(63)}, Container.Side.InFront, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Lining on the left panel's outline P(13), P(19), P(44), P(38), interior only, LX with 12.
    ''' </summary>
    Public Class ForroInteriorPanelMaderaIzquierdo
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "FM"
            nombre = "Forro Interior Panel Madera"
            posicion = "LX"
            ubicacion = "12"

            componentesInt.Add(New Componente(points, {P(13), P(19), P(44), P(38)}, Container.Side.InLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Lining on the right panel's outline P(35), P(29), P(54), P(60), interior only, RX with 12.
    ''' </summary>
    Public Class ForroInteriorPanelMaderaDerecho
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "FM"
            nombre = "Forro Interior Panel Madera"
            posicion = "RX"
            ubicacion = "12"

            componentesInt.Add(New Componente(points, {P(35), P(29), P(54), P(60)}, Container.Side.InRight, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' IX with 12 is interior, sections 1 to 2. It is a single InUp quad, and its points are taken
    ''' in the order P(251), P(252), P(254), P(253), not in index order.
    ''' </summary>
    Public Class Lampara
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "LA"
            nombre = "Lampara"
            posicion = "IX"
            ubicacion = "12"

            componentesInt.Add(New Componente(points, {P(251), P(252), P(254), P(253)}, Container.Side.InUp, pen, brush))
        End Sub
    End Class

#End Region

#Region "Interior"

    ' The door opening seen from inside: a tap anywhere on the interior seen through it lists the
    ' part, then what lies beneath.
    Public Class Interior
        Inherits Elemento

        ''' <summary>
        ''' IX with 12. Its InBack quad is the door-end opening P(10), P(18), P(23), P(31), the same
        ''' outline PanelPosterior uses from inside.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "IN"
            nombre = "Interior"
            posicion = "IX"
            ubicacion = "12"

            componentesInt.Add(New Componente(points, {P(10), P(18), P(23), P(31)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Identical in geometry, Side, posicion and ubicacion to Interior. Only codigo MG and nombre
    ''' tell the two apart.
    ''' </summary>
    Public Class MantenimientoGeneralInterior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "MG"
            nombre = "Mantenimiento General Interior"
            posicion = "IX"
            ubicacion = "12"

            componentesInt.Add(New Componente(points, {P(10), P(18), P(23), P(31)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' The same quad that VigaPosteriorSuperior already adds as InBack, here as a separate element
    ''' with codigo RV.
    ''' </summary>
    Public Class RefuerzoIntVigaPosteriorSuperior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RV"
            nombre = "Refuerzo Int. Viga"
            posicion = "DT"
            ubicacion = "14"

            componentesInt.Add(New Componente(points, {P(11), P(10), P(31), P(30)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Interior copy of VigaFrontalSuperior's front face, P(43), P(42), P(63), P(62), as InFront
    ''' only.
    ''' </summary>
    Public Class RefuerzoIntVigaFrontalSuperior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RV"
            nombre = "Refuerzo Int. Viga"
            posicion = "FT"
            ubicacion = "14"

            componentesInt.Add(New Componente(points, {P(43), P(42), P(63), P(62)}, Container.Side.InFront, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Interior copy of VigaFrontalInferior's front face, P(49), P(50), P(55), P(56).
    ''' </summary>
    Public Class RefuerzoIntVigaFrontalInferior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RV"
            nombre = "Refuerzo Int. Viga"
            posicion = "FB"
            ubicacion = "14"

            componentesInt.Add(New Componente(points, {P(49), P(50), P(55), P(56)}, Container.Side.InFront, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Interior copy of VigaLateralIzquierdaSuperior's left face, P(12), P(13), P(38), P(37).
    ''' </summary>
    Public Class RefuerzoIntVigaLateralIzquierdaSuperior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RV"
            nombre = "Refuerzo Int. Viga"
            posicion = "LT"
            ubicacion = "12"

            componentesInt.Add(New Componente(points, {P(12), P(13), P(38), P(37)}, Container.Side.InLeft, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Interior copy of VigaLateralDerechaSuperior's right face, P(36), P(35), P(60), P(61).
    ''' </summary>
    Public Class RefuerzoIntVigaLateralDerechaSuperior
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RV"
            nombre = "Refuerzo Int. Viga"
            posicion = "RT"
            ubicacion = "12"

            componentesInt.Add(New Componente(points, {P(36), P(35), P(60), P(61)}, Container.Side.InRight, pen, brush))
        End Sub
    End Class

#End Region

#Region "Tunel y Vigas de Base"

    ''' <summary>
    ''' UX with 2N is the base, front-end section. Two exterior quads make up this single element.
    ''' </summary>
    Public Class TravesanoPisoPequeno
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "TE"
            nombre = "Travesaño de Piso Pequeño"
            posicion = "UX"
            ubicacion = "2N"

            ' This quad runs from P(46), the front-left floor corner, through P(238) and P(237) of
            ' VigaLongitudinalIzquierda, to P(258).
            componentesExt.Add(New Componente(points, {P(46), P(238), P(237), P(258)}, Container.Side.OutDown, pen, brush))
            ' This quad runs from P(231) of VigaLongitudinalDerecha, through P(52), the
            ' front-right floor corner, and P(257), back to P(232) of that same beam.
            componentesExt.Add(New Componente(points, {P(231), P(52), P(257), P(232)}, Container.Side.OutDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' A single OutDown quad made of the last two points of VigaLongitudinalDerecha, P(234) and
    ''' P(233), and the first two of VigaLongitudinalIzquierda, P(236) and P(235). It therefore lies
    ''' between the two beams.
    ''' </summary>
    Public Class Tunel
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "TU"
            nombre = "Tunel"
            posicion = "UX"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(234), P(233), P(236), P(235)}, Container.Side.OutDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' UL with 2N is the base, left strip, front section, on P(235) to P(238), exterior only.
    ''' </summary>
    Public Class VigaLongitudinalIzquierda
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VL"
            nombre = "Viga Longitudinal"
            posicion = "UL"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(235), P(236), P(237), P(238)}, Container.Side.OutDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' UR with 2N is the right strip of the base, on P(231) to P(234).
    ''' </summary>
    Public Class VigaLongitudinalDerecha
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VL"
            nombre = "Viga Longitudinal"
            posicion = "UR"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(231), P(232), P(233), P(234)}, Container.Side.OutDown, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' Joins both longitudinal beams, using P(237) and P(236) from the left one and P(233) and
    ''' P(232) from the right one, OutDown only.
    ''' </summary>
    Public Class VigaTransversal
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "VT"
            nombre = "Viga Transversal"
            posicion = "UX"
            ubicacion = "2N"

            componentesExt.Add(New Componente(points, {P(237), P(236), P(233), P(232)}, Container.Side.OutDown, pen, brush))
        End Sub
    End Class

#End Region

#Region "Tanque"

    ''' <summary>
    ''' Uses P(140) and P(139) from BarraDeCierre3 and P(142) and P(141) from BarraDeCierre4. It
    ''' therefore spans between the locking bars of columns 3 and 4 (ubicacion 34), and it is added
    ''' for both outside and inside.
    ''' </summary>
    Public Class Escalera
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "ES"
            nombre = "Escalera"
            posicion = "DX"
            ubicacion = "34"

            componentesExt.Add(New Componente(points, {P(140), P(139), P(142), P(141)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(140), P(139), P(142), P(141)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ' Gusset from the inner corner of the end frame to the tank ring.
    Public Class RefuerzoPosteriorIzqSup
        Inherits Elemento

        ''' <summary>
        ''' A triangle of three points: P(10), the top-left inner corner of the door-end frame, and
        ''' P(372) and P(370) on the door-end ring P(369) to P(384). Each of the eight gussets pairs
        ''' one frame corner with two ring points two indices apart.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RF"
            nombre = "Refuerzo"
            posicion = "DT"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(10), P(372), P(370)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(10), P(372), P(370)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' P(18), the bottom-left inner corner, with ring points P(374) and P(376).
    ''' </summary>
    Public Class RefuerzoPosteriorIzqInf
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RF"
            nombre = "Refuerzo"
            posicion = "DB"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(18), P(374), P(376)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(18), P(374), P(376)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' P(31), the top-right inner corner, with ring points P(382) and P(384).
    ''' </summary>
    Public Class RefuerzoPosteriorDerSup
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RF"
            nombre = "Refuerzo"
            posicion = "DT"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(31), P(382), P(384)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(31), P(382), P(384)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' P(23), the bottom-right inner corner, with ring points P(380) and P(378).
    ''' </summary>
    Public Class RefuerzoPosteriorDerInf
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RF"
            nombre = "Refuerzo"
            posicion = "DB"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(23), P(380), P(378)}, Container.Side.OutBack, pen, brush))
            componentesInt.Add(New Componente(points, {P(23), P(380), P(378)}, Container.Side.InBack, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' P(42), the front top-left inner corner, with P(388) and P(386) on the front ring P(385) to
    ''' P(400).
    ''' </summary>
    Public Class RefuerzoFrontalIzqSup
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RF"
            nombre = "Refuerzo"
            posicion = "FT"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(42), P(388), P(386)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(42), P(388), P(386)}, Container.Side.InFront, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' P(50), the front bottom-left corner, with front ring points P(390) and P(392).
    ''' </summary>
    Public Class RefuerzoFrontalIzqInf
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RF"
            nombre = "Refuerzo"
            posicion = "FB"
            ubicacion = "1N"

            componentesExt.Add(New Componente(points, {P(50), P(390), P(392)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(50), P(390), P(392)}, Container.Side.InFront, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' P(63), the front top-right corner, with front ring points P(398) and P(400).
    ''' </summary>
    Public Class RefuerzoFrontalDerSup
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RF"
            nombre = "Refuerzo"
            posicion = "FT"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(63), P(398), P(400)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(63), P(398), P(400)}, Container.Side.InFront, pen, brush))
        End Sub
    End Class

    ''' <summary>
    ''' P(55), the front bottom-right corner, with front ring points P(396) and P(394).
    ''' </summary>
    Public Class RefuerzoFrontalDerInf
        Inherits Elemento

        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal pen As Pen = Nothing, Optional ByVal brush As Brush = Nothing)
            MyBase.New()
            codigo = "RF"
            nombre = "Refuerzo"
            posicion = "FB"
            ubicacion = "4N"

            componentesExt.Add(New Componente(points, {P(55), P(396), P(394)}, Container.Side.OutFront, pen, brush))
            componentesInt.Add(New Componente(points, {P(55), P(396), P(394)}, Container.Side.InFront, pen, brush))
        End Sub
    End Class

    Public Class Tanque
        Inherits Elemento

        ''' <summary>
        ''' The barrel joins the rings P(369)…P(384) and P(385)…P(400); each of its 16 faces is
        ''' gated by the side it looks to, then the two ends are drawn over it. The brush comes
        ''' before the pen, as _TQ20 passes them.
        ''' </summary>
        Public Sub New(ByRef P() As Point, ByRef points As List(Of Point), Optional ByVal brush As Brush = Nothing, Optional ByVal pen As Pen = Nothing)
            ' The body is built as 16 barrel quads followed by two end caps, all exterior.
            ' componentesInt gets nothing here.
            MyBase.New()
            codigo = "TQ"
            nombre = "Tanque"
            posicion = "IX"
            ubicacion = "12"

            ' Indexes 0 to 3 of lados are up, left, down and right. The expression in the loop
            ' picks one of them for each barrel face.
            Dim lados() As Side = {Side.OutUp, Side.OutLeft, Side.OutDown, Side.OutRight}
            ' Face i joins ring points i and i + 1 on both rings. Mod binds tighter than +, so
            ' P(369 + (i + 1) Mod 16) means P(369 + ((i + 1) Mod 16)). At i = 15 this wraps to
            ' P(369) and P(385), which closes the barrel.
            For i As Integer = 0 To 15
                ' Side index ((i + 2) Mod 16) \ 4: i = 0 gives 2 \ 4 = 0 (OutUp), i = 2 gives 1
                ' (OutLeft), i = 6 gives 2 (OutDown), i = 10 gives 3 (OutRight), and i = 14 gives
                ' 16 Mod 16 = 0, back to OutUp. Faces 14, 15, 0 and 1 are therefore up, 2 to 5
                ' left, 6 to 9 down and 10 to 13 right. Pen goes before brush here, as in the
                ' other constructors.
                componentesExt.Add(New Componente(points, {P(369 + i), P(369 + (i + 1) Mod 16), P(385 + (i + 1) Mod 16), P(385 + i)}, lados(((i + 2) Mod 16) \ 4), pen, brush))
            Next
            ' The door-end cap is one 16-point polygon over the whole back ring, added after the
            ' barrel faces, as OutBack.
            componentesExt.Add(New Componente(points, {P(369), P(370), P(371), P(372), P(373), P(374), P(375), P(376), P(377), P(378), P(379), P(380), P(381), P(382), P(383), P(384)}, Container.Side.OutBack, pen, brush))
            ' The front cap covers the ring P(385) to P(400) as OutFront. It is added last, after
            ' the barrel and the door-end cap.
            componentesExt.Add(New Componente(points, {P(385), P(386), P(387), P(388), P(389), P(390), P(391), P(392), P(393), P(394), P(395), P(396), P(397), P(398), P(399), P(400)}, Container.Side.OutFront, pen, brush))
        End Sub
    End Class

#End Region

End Class
