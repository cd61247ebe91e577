' Fills a caller-supplied list with one part object per component of this container model, in a
' fixed order. Every part is built from the same point array P and point list points, plus an
' optional pen and brush. The pens and brushes are created once at the top, and each single
' instance is handed to every part that uses that colour. A part passed Nothing for its pen, its
' brush or both gets no colour from this method. Parts are appended in exactly the order written
' here, so any code that reads elementos by position depends on this sequence.
Imports Econtainer.Container
Imports System.Collections.Generic

Module _RF40

    ''' <summary>
    ''' The method only calls Add on elementos and never reassigns it, so entries already in the
    ''' list are kept and the new parts go after them. Calling it twice on the same list adds the
    ''' whole set again as duplicates. If elementos is Nothing, the first Add throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub loadElementsRF40(ByRef elementos As List(Of Elemento), ByVal P() As Container.Point, ByVal points As List(Of Container.Point))
        ' The three-argument FromArgb overload gives a fully opaque colour, here RGB (0, 64, 128).
        ' This one brush is shared by the walls, roof, floor crossmember, corner blocks, posts,
        ' beams, door panels, hinges and the last plate added further down.
        Dim BrushPanelesPareces As New SolidBrush(Color.FromArgb(0, 64, 128))
        ' Light grey (192, 192, 192) outline pen. It is the only pen created here, so every part
        ' that gets a pen gets this same object.
        Dim PenOutline As New Pen(Color.FromArgb(192, 192, 192))
        'Brushes para VT20
        Dim BrushPisos As New SolidBrush(Color.FromArgb(64, 64, 64))
        ' BrushEmpaque has the same colour as BrushPisos but is a separate object. Changing one
        ' leaves the other's colour untouched.
        Dim BrushEmpaque As New SolidBrush(Color.FromArgb(64, 64, 64))
        ' Plain grey brush shared by the eight Uña parts, the four closing bars, the four handles
        ' and the four retainer base assemblies.
        Dim BrushUnas As New SolidBrush(Color.Gray)
        ' Goldenrod brush used only by the four reinforcement plates added below.
        Dim BrushPlacas As New SolidBrush(Color.Goldenrod)
        ' DarkKhaki brush used only by PlacaCSC, so that plate stands out from the other markings
        ' around it.
        Dim BrushPlacaCSC As New SolidBrush(Color.DarkKhaki)

        ' The four wall and roof panels all use the shared outline pen and the blue brush.
        elementos.Add(New PanelFrontal(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New PanelIzquierdo(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New PanelDerecho(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New PanelTecho(P, points, PenOutline, BrushPanelesPareces))

        elementos.Add(New TravesanoPiso(P, points, PenOutline, BrushPanelesPareces))

        ' Eight corner blocks, four posterior and four frontal, each with a top and bottom on the
        ' left and right. All get the blue brush. DadoFrontalrSuperiorIzquierdo is used under that
        ' exact name.
        elementos.Add(New DadoPosteriorSuperiorIzquierdo(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New DadoPosteriorSuperiorDerecho(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New DadoPosteriorInferiorIzquierdo(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New DadoPosteriorInferiorDerecho(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New DadoFrontalrSuperiorIzquierdo(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New DadoFrontalSuperiorDerecho(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New DadoFrontalInferiorIzquierdo(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New DadoFrontalInferiorDerecho(P, points, PenOutline, BrushPanelesPareces))

        ' The four corner posts, posterior and frontal on each side, use the same pen and blue
        ' brush as the panels.
        elementos.Add(New PostePosteriorIzquierdo(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New PostePosteriorDerecho(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New PosteFrontalIzquierdo(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New PosteFrontalDerecho(P, points, PenOutline, BrushPanelesPareces))

        ' Eight beams in top and bottom pairs for the front, the left side, the right side and the
        ' back. All use the blue brush.
        elementos.Add(New VigaFrontalSuperior(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New VigaFrontalInferior(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New VigaLateralIzquierdaSuperior(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New VigaLateralIzquierdaInferior(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New VigaLateralDerechaSuperior(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New VigaLateralDerechaInferior(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New VigaPosteriorSuperior(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New VigaPosteriorInferior(P, points, PenOutline, BrushPanelesPareces))

        ' Both extension plates get Nothing for their pen and their brush.
        elementos.Add(New PlatinaExtensionPosterior(P, points, Nothing, Nothing))
        elementos.Add(New PlatinaExtensionFrontal(P, points, Nothing, Nothing))

        ' The four reinforcement plates are the only parts given BrushPlacas.
        elementos.Add(New PlacaRefuerzoPosteriorIzquierda(P, points, PenOutline, BrushPlacas))
        elementos.Add(New PlacaRefuerzoPosteriorDerecha(P, points, PenOutline, BrushPlacas))
        elementos.Add(New PlacaRefuerzoFrontalIzquierda(P, points, PenOutline, BrushPlacas))
        elementos.Add(New PlacaRefuerzoFrontalDerecha(P, points, PenOutline, BrushPlacas))


        ' Of the four floor layers, only the 30CM laminate gets a pen and BrushPisos. The plywood,
        ' plank and treatment layers that follow get Nothing for both.
        elementos.Add(New PisoLaminado30CM(P, points, PenOutline, BrushPisos))
        elementos.Add(New PisoPlywood120CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoPlank35CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoTratamiento15CM(P, points, Nothing, Nothing))

        ' SombreroPiso gets no pen or brush. The two door panels after it are coloured like the
        ' walls. The door frames, door reinforcements and the BarraJL/BarraJR entries get Nothing.
        elementos.Add(New SombreroPiso(P, points, Nothing, Nothing))
        elementos.Add(New PanelPuertaIzquierdo(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New PanelPuertaDerecho(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New MarcoPuertaIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New MarcoPuertaDerecho(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoPuertaIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoPuertaDerecho(P, points, Nothing, Nothing))
        elementos.Add(New BarraJL(P, points, Nothing, Nothing))
        elementos.Add(New BarraJR(P, points, Nothing, Nothing))
        ' Eight hinges, four on each side numbered 1 to 4, get the pen and the blue brush. The 24
        ' entries after them (Aleta, Pin and OjosYPin for each hinge) all get Nothing.
        elementos.Add(New BisagraPosteriorIzquierda1(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New BisagraPosteriorIzquierda2(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New BisagraPosteriorIzquierda3(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New BisagraPosteriorIzquierda4(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New BisagraPosteriorDerecha1(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New BisagraPosteriorDerecha2(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New BisagraPosteriorDerecha3(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New BisagraPosteriorDerecha4(P, points, PenOutline, BrushPanelesPareces))
        elementos.Add(New AletaBisagraPosteriorIzquierda1(P, points, Nothing, Nothing))
        elementos.Add(New AletaBisagraPosteriorIzquierda2(P, points, Nothing, Nothing))
        elementos.Add(New AletaBisagraPosteriorIzquierda3(P, points, Nothing, Nothing))
        elementos.Add(New AletaBisagraPosteriorIzquierda4(P, points, Nothing, Nothing))
        elementos.Add(New AletaBisagraPosteriorDerecha1(P, points, Nothing, Nothing))
        elementos.Add(New AletaBisagraPosteriorDerecha2(P, points, Nothing, Nothing))
        elementos.Add(New AletaBisagraPosteriorDerecha3(P, points, Nothing, Nothing))
        elementos.Add(New AletaBisagraPosteriorDerecha4(P, points, Nothing, Nothing))
        elementos.Add(New PinBisagraPosteriorIzquierda1(P, points, Nothing, Nothing))
        elementos.Add(New PinBisagraPosteriorIzquierda2(P, points, Nothing, Nothing))
        elementos.Add(New PinBisagraPosteriorIzquierda3(P, points, Nothing, Nothing))
        elementos.Add(New PinBisagraPosteriorIzquierda4(P, points, Nothing, Nothing))
        elementos.Add(New PinBisagraPosteriorDerecha1(P, points, Nothing, Nothing))
        elementos.Add(New PinBisagraPosteriorDerecha2(P, points, Nothing, Nothing))
        elementos.Add(New PinBisagraPosteriorDerecha3(P, points, Nothing, Nothing))
        elementos.Add(New PinBisagraPosteriorDerecha4(P, points, Nothing, Nothing))
        elementos.Add(New OjosYPinBisagraPosteriorIzquierda1(P, points, Nothing, Nothing))
        elementos.Add(New OjosYPinBisagraPosteriorIzquierda2(P, points, Nothing, Nothing))
        elementos.Add(New OjosYPinBisagraPosteriorIzquierda3(P, points, Nothing, Nothing))
        elementos.Add(New OjosYPinBisagraPosteriorIzquierda4(P, points, Nothing, Nothing))
        elementos.Add(New OjosYPinBisagraPosteriorDerecha1(P, points, Nothing, Nothing))
        elementos.Add(New OjosYPinBisagraPosteriorDerecha2(P, points, Nothing, Nothing))
        elementos.Add(New OjosYPinBisagraPosteriorDerecha3(P, points, Nothing, Nothing))
        elementos.Add(New OjosYPinBisagraPosteriorDerecha4(P, points, Nothing, Nothing))
        ' Only PlacaCSC among the plate and marking entries gets a colour. PlacaTIR, the
        ' lettering, tape, decals, digits, door lock, sticks and strapping entries after it all
        ' get Nothing.
        elementos.Add(New PlacaCSC(P, points, PenOutline, BrushPlacaCSC))
        elementos.Add(New PlacaTIR(P, points, Nothing, Nothing))
        elementos.Add(New SiglaDigitoNumero(P, points, Nothing, Nothing))
        elementos.Add(New CintaAdherida(P, points, Nothing, Nothing))
        elementos.Add(New Calcomanias(P, points, Nothing, Nothing))
        elementos.Add(New CalcomaniasIMO(P, points, Nothing, Nothing))
        elementos.Add(New CalcomaniasMT(P, points, Nothing, Nothing))
        elementos.Add(New Digitos(P, points, Nothing, Nothing))
        elementos.Add(New SeguroPuerta(P, points, Nothing, Nothing))
        elementos.Add(New PalosYPuntillas(P, points, Nothing, Nothing))
        elementos.Add(New ZunchosAdheridos(P, points, Nothing, Nothing))
        ' Eight Uña parts, four Superior and four Inferior, use the grey brush. Their 16 matching
        ' Sosten and Mensula entries that follow get Nothing.
        elementos.Add(New UñaSuperior1(P, points, PenOutline, BrushUnas))
        elementos.Add(New UñaSuperior2(P, points, PenOutline, BrushUnas))
        elementos.Add(New UñaSuperior3(P, points, PenOutline, BrushUnas))
        elementos.Add(New UñaSuperior4(P, points, PenOutline, BrushUnas))
        elementos.Add(New UñaInferior1(P, points, PenOutline, BrushUnas))
        elementos.Add(New UñaInferior2(P, points, PenOutline, BrushUnas))
        elementos.Add(New UñaInferior3(P, points, PenOutline, BrushUnas))
        elementos.Add(New UñaInferior4(P, points, PenOutline, BrushUnas))
        elementos.Add(New SostenUñaSuperior1(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaSuperior2(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaSuperior3(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaSuperior4(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaInferior1(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaInferior2(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaInferior3(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaInferior4(P, points, Nothing, Nothing))
        elementos.Add(New MensulaSuperior1(P, points, Nothing, Nothing))
        elementos.Add(New MensulaSuperior2(P, points, Nothing, Nothing))
        elementos.Add(New MensulaSuperior3(P, points, Nothing, Nothing))
        elementos.Add(New MensulaSuperior4(P, points, Nothing, Nothing))
        elementos.Add(New MensulaInferior1(P, points, Nothing, Nothing))
        elementos.Add(New MensulaInferior2(P, points, Nothing, Nothing))
        elementos.Add(New MensulaInferior3(P, points, Nothing, Nothing))
        elementos.Add(New MensulaInferior4(P, points, Nothing, Nothing))
        ' The closing bars use the grey brush. Each bar numbered 1 to 4 has a guide with the same
        ' number, and the guides get Nothing.
        elementos.Add(New BarraDeCierre1(P, points, PenOutline, BrushUnas))
        elementos.Add(New BarraDeCierre2(P, points, PenOutline, BrushUnas))
        elementos.Add(New BarraDeCierre3(P, points, PenOutline, BrushUnas))
        elementos.Add(New BarraDeCierre4(P, points, PenOutline, BrushUnas))
        elementos.Add(New GuiaBarraDeCierre1(P, points, Nothing, Nothing))
        elementos.Add(New GuiaBarraDeCierre2(P, points, Nothing, Nothing))
        elementos.Add(New GuiaBarraDeCierre3(P, points, Nothing, Nothing))
        elementos.Add(New GuiaBarraDeCierre4(P, points, Nothing, Nothing))
        ' The four handles use the grey brush. Their four supports and the two door cords get
        ' Nothing.
        elementos.Add(New Manija1(P, points, PenOutline, BrushUnas))
        elementos.Add(New Manija2(P, points, PenOutline, BrushUnas))
        elementos.Add(New Manija3(P, points, PenOutline, BrushUnas))
        elementos.Add(New Manija4(P, points, PenOutline, BrushUnas))
        elementos.Add(New SoporteManija1(P, points, Nothing, Nothing))
        elementos.Add(New SoporteManija2(P, points, Nothing, Nothing))
        elementos.Add(New SoporteManija3(P, points, Nothing, Nothing))
        elementos.Add(New SoporteManija4(P, points, Nothing, Nothing))
        elementos.Add(New CordelPuerta1(P, points, Nothing, Nothing))
        elementos.Add(New CordelPuerta2(P, points, Nothing, Nothing))
        ' The four retainer base assemblies use the grey brush. The separate base and retainer
        ' entries numbered 1 to 4 get Nothing.
        elementos.Add(New ConjuntoBaseRetenedor1(P, points, PenOutline, BrushUnas))
        elementos.Add(New ConjuntoBaseRetenedor2(P, points, PenOutline, BrushUnas))
        elementos.Add(New ConjuntoBaseRetenedor3(P, points, PenOutline, BrushUnas))
        elementos.Add(New ConjuntoBaseRetenedor4(P, points, PenOutline, BrushUnas))
        elementos.Add(New BaseRetenedor1(P, points, Nothing, Nothing))
        elementos.Add(New BaseRetenedor2(P, points, Nothing, Nothing))
        elementos.Add(New BaseRetenedor3(P, points, Nothing, Nothing))
        elementos.Add(New BaseRetenedor4(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor1(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor2(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor3(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor4(P, points, Nothing, Nothing))
        ' Among the gasket parts, only the combined gasket-and-plate entry is drawn, using
        ' BrushEmpaque. The plate, gasket and trim after it get nothing.
        elementos.Add(New EmpaqueYPlatina(P, points, PenOutline, BrushEmpaque))
        elementos.Add(New PlatinaDeEmpaque(P, points, Nothing, Nothing))
        elementos.Add(New EmpaqueDePuerta(P, points, Nothing, Nothing))
        elementos.Add(New RemateDeEmpaque(P, points, Nothing, Nothing))
        ' Exterior vents: 12 entries, six per side in D and F variants. Only the four 15x20
        ' entries without Pequeño get the outline pen, and none of the 12 gets a brush. The 50x20
        ' and Pequeño entries get Nothing for both.
        elementos.Add(New VentiladorExtIzq15x20D(P, points, PenOutline, Nothing))
        elementos.Add(New VentiladorExtIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtIzq15x20PequeñoD(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtIzq15x20F(P, points, PenOutline, Nothing))
        elementos.Add(New VentiladorExtIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtIzq15x20PequeñoF(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20D(P, points, PenOutline, Nothing))
        elementos.Add(New VentiladorExtDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20PequeñoD(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20F(P, points, PenOutline, Nothing))
        elementos.Add(New VentiladorExtDer50x20F(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20PequeñoF(P, points, Nothing, Nothing))
        ' Interior vents follow the same pattern without a Pequeño size. Of the eight entries, the
        ' four 15x20 ones get only the pen, and the 50x20 ones get Nothing.
        elementos.Add(New VentiladorIntIzq15x20D(P, points, PenOutline, Nothing))
        elementos.Add(New VentiladorIntIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorIntIzq15x20F(P, points, PenOutline, Nothing))
        elementos.Add(New VentiladorIntIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorIntDer15x20D(P, points, PenOutline, Nothing))
        elementos.Add(New VentiladorIntDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorIntDer15x20F(P, points, PenOutline, Nothing))
        elementos.Add(New VentiladorIntDer50x20F(P, points, Nothing, Nothing))
        ' Each pocket is added directly before its lid. The four pockets get the pen with no
        ' brush, and the four lids get Nothing.
        elementos.Add(New BolsilloDerecho1(P, points, PenOutline, Nothing))
        elementos.Add(New TapaBolsilloDerecho1(P, points, Nothing, Nothing))
        elementos.Add(New BolsilloDerecho2(P, points, PenOutline, Nothing))
        elementos.Add(New TapaBolsilloDerecho2(P, points, Nothing, Nothing))
        elementos.Add(New BolsilloIzquierdo1(P, points, PenOutline, Nothing))
        elementos.Add(New TapaBolsilloIzquierdo1(P, points, Nothing, Nothing))
        elementos.Add(New BolsilloIzquierdo2(P, points, PenOutline, Nothing))
        elementos.Add(New TapaBolsilloIzquierdo2(P, points, Nothing, Nothing))
        ' PlacaGolpeo is the last part to use the blue brush.
        elementos.Add(New PlacaGolpeo(P, points, PenOutline, BrushPanelesPareces))
        ' The interior beam reinforcements, Interior, the small floor crossmember and the tunnel
        ' parts all get Nothing for their pen and brush.
        elementos.Add(New RefuerzoIntVigaPosteriorSuperior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaFrontalSuperior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaFrontalInferior(P, points, Nothing, Nothing))
        elementos.Add(New Interior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaLateralIzquierdaSuperior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaLateralDerechaSuperior(P, points, Nothing, Nothing))
        elementos.Add(New TravesanoPisoPequeno(P, points, Nothing, Nothing))
        elementos.Add(New Tunel(P, points, Nothing, Nothing))
        elementos.Add(New LargueroDeTunel(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoPlatina(P, points, Nothing, Nothing))
        elementos.Add(New PlatinaDeTunel(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoLargueroDeTunel(P, points, Nothing, Nothing))
        ' The list ends with three beams that get the outline pen but no brush, like the vents and
        ' pockets.
        elementos.Add(New VigaLongitudinalDerecha(P, points, PenOutline, Nothing))
        elementos.Add(New VigaLongitudinalIzquierda(P, points, PenOutline, Nothing))
        elementos.Add(New VigaTransversal(P, points, PenOutline, Nothing))
    End Sub

End Module
