' Fills a caller-supplied list of Elemento objects with every part of one container layout. Each
' part is built from the same point array P and point list points, plus a shared pen and one of
' six brushes created at the start, or Nothing for either. Nothing is computed here: the geometry
' belongs to each element class. This routine only decides which classes appear, the order they
' are appended, and which drawing objects each one receives. Callers must build P and points
' first, because every constructor receives them exactly as given. Parts that get Nothing for both
' pen and brush are still added to the list.
Imports Econtainer.Container

Module _ST40


    ''' <summary>
    ''' The routine only appends to elementos and never clears it. Starting from an empty list, it
    ''' ends with exactly the parts below, in this order. Calling it twice on the same list adds
    ''' every part twice. P is passed ByVal, but the array's elements are still shared with the
    ''' caller. Every constructor receives the same array and the same list, so a constructor that
    ''' changed them would change what every later part receives.
    ''' </summary>
    Public Sub loadElementsST40(ByRef elementos As List(Of Elemento), ByVal P() As Container.Point, ByVal points As List(Of Container.Point))
        ' A new pen and new brushes are created on each call, so each loaded list gets its own
        ' drawing objects. Within one call, each brush or pen is a single instance whose reference
        ' is passed to every constructor in its group.
        Dim BlueBrush As New SolidBrush(Color.FromArgb(0, 64, 128))
        ' These brushes are declared without a value and assigned below, before any Add. Moving an
        ' Add that uses one of them above its assignment would pass Nothing in its place.
        Dim GasketBrush As SolidBrush
        Dim DarkGrayBrush As SolidBrush
        Dim GrayBrush As SolidBrush
        Dim AluminumBrush As SolidBrush
        Dim CSBrush As SolidBrush
        ' Color.FromArgb with three arguments takes red, green and blue and sets full opacity.
        ' This single pen goes to every part that is given a pen, whatever its brush.
        Dim Pen As New Pen(Color.FromArgb(192, 192, 192))

        ' DarkGrayBrush and GasketBrush have the same colour but are separate instances. The
        ' laminated floor and EmpaqueYPlatina can therefore be recoloured independently.
        DarkGrayBrush = New SolidBrush(Color.FromArgb(64, 64, 64))
        GasketBrush = New SolidBrush(Color.FromArgb(64, 64, 64))
        ' GrayBrush is the fill for the lugs, locking bars, handles and retainer assemblies.
        ' Changing it recolours all of them together.
        GrayBrush = New SolidBrush(Color.Gray)
        ' AluminumBrush is used only by the four PlacaRefuerzo parts, so changing it recolours
        ' just those four.
        AluminumBrush = New SolidBrush(Color.Goldenrod)
        ' CSBrush is used only by PlacaCSC further down.
        CSBrush = New SolidBrush(Color.DarkKhaki)

        ' Panels, corner pieces, posts and beams all share BlueBrush with the pen. A different
        ' colour for one group needs its own brush, not a change to BlueBrush.
        elementos.Add(New PanelFrontal(P, points, Pen, BlueBrush))
        elementos.Add(New PanelIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New PanelDerecho(P, points, Pen, BlueBrush))
        elementos.Add(New PanelTecho(P, points, Pen, BlueBrush))
        elementos.Add(New TravesanoPiso(P, points, Pen, BlueBrush))

        ' The eight Dado parts run rear before front, then upper before lower, then left before
        ' right. DadoFrontalrSuperiorIzquierdo is the class name exactly as the type is declared.
        elementos.Add(New DadoPosteriorSuperiorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New DadoPosteriorSuperiorDerecho(P, points, Pen, BlueBrush))
        elementos.Add(New DadoPosteriorInferiorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New DadoPosteriorInferiorDerecho(P, points, Pen, BlueBrush))

        elementos.Add(New DadoFrontalrSuperiorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New DadoFrontalSuperiorDerecho(P, points, Pen, BlueBrush))
        elementos.Add(New DadoFrontalInferiorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New DadoFrontalInferiorDerecho(P, points, Pen, BlueBrush))

        elementos.Add(New PostePosteriorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New PostePosteriorDerecho(P, points, Pen, BlueBrush))
        elementos.Add(New PosteFrontalIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New PosteFrontalDerecho(P, points, Pen, BlueBrush))

        ' Every side beam appears here as an upper and lower pair. The other loader in this
        ' document adds only the lower ones.
        elementos.Add(New VigaFrontalSuperior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaFrontalInferior(P, points, Pen, BlueBrush))

        elementos.Add(New VigaLateralIzquierdaSuperior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaLateralIzquierdaInferior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaLateralDerechaSuperior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaLateralDerechaInferior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaPosteriorSuperior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaPosteriorInferior(P, points, Pen, BlueBrush))

        ' Both PlatinaExtension parts receive Nothing for pen and brush. So do most parts added
        ' after the frame, apart from the groups noted in the comments below.
        elementos.Add(New PlatinaExtensionPosterior(P, points, Nothing, Nothing))
        elementos.Add(New PlatinaExtensionFrontal(P, points, Nothing, Nothing))

        elementos.Add(New PlacaRefuerzoPosteriorIzquierda(P, points, Pen, AluminumBrush))
        elementos.Add(New PlacaRefuerzoPosteriorDerecha(P, points, Pen, AluminumBrush))
        elementos.Add(New PlacaRefuerzoFrontalIzquierda(P, points, Pen, AluminumBrush))
        elementos.Add(New PlacaRefuerzoFrontalDerecha(P, points, Pen, AluminumBrush))
        ' PisoLaminado30CM is the only floor part given a pen and brush, and the only user of
        ' DarkGrayBrush. The five floor parts after it get Nothing.
        elementos.Add(New PisoLaminado30CM(P, points, Pen, DarkGrayBrush))
        elementos.Add(New PisoPlywood120CM(P, points, Nothing, Nothing))
        elementos.Add(New Piso45CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoInterior(P, points, Nothing, Nothing))
        elementos.Add(New PisoPlank35CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoTratamiento15CM(P, points, Nothing, Nothing))

        ' The door panels below share BlueBrush with the walls. The door frames and reinforcements
        ' after them get no pen or brush.
        elementos.Add(New SombreroPiso(P, points, Nothing, Nothing))
        elementos.Add(New PanelPuertaIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New PanelPuertaDerecho(P, points, Pen, BlueBrush))

        elementos.Add(New MarcoPuertaIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New MarcoPuertaDerecho(P, points, Nothing, Nothing))

        elementos.Add(New RefuerzoPuertaIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoPuertaDerecho(P, points, Nothing, Nothing))

        elementos.Add(New BarraJL(P, points, Nothing, Nothing))
        elementos.Add(New BarraJR(P, points, Nothing, Nothing))

        ' Each side has four hinges, numbered 1 to 4 as separate classes, and each receives the
        ' pen and BlueBrush. Their flaps, pins, and eye-and-pin parts below receive Nothing. A
        ' fifth hinge would need new classes and new lines in every one of these groups.
        elementos.Add(New BisagraPosteriorIzquierda1(P, points, Pen, BlueBrush))
        elementos.Add(New BisagraPosteriorIzquierda2(P, points, Pen, BlueBrush))
        elementos.Add(New BisagraPosteriorIzquierda3(P, points, Pen, BlueBrush))
        elementos.Add(New BisagraPosteriorIzquierda4(P, points, Pen, BlueBrush))

        elementos.Add(New BisagraPosteriorDerecha1(P, points, Pen, BlueBrush))
        elementos.Add(New BisagraPosteriorDerecha2(P, points, Pen, BlueBrush))
        elementos.Add(New BisagraPosteriorDerecha3(P, points, Pen, BlueBrush))
        elementos.Add(New BisagraPosteriorDerecha4(P, points, Pen, BlueBrush))

        ' Nothing in these calls ties AletaBisagraPosteriorIzquierda1 to
        ' BisagraPosteriorIzquierda1. Each part is built independently from P and points, so the
        ' shared number is only part of the class name.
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

        ' PlacaCSC alone gets CSBrush. The plates, markings and decal parts that follow receive
        ' neither pen nor brush.
        elementos.Add(New PlacaCSC(P, points, Pen, CSBrush))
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

        ' Upper and lower lugs, locking bars, handles and retainer assemblies get the pen and
        ' GrayBrush. Their holders, brackets, guides, supports, bases and retainers get Nothing.
        elementos.Add(New UñaSuperior1(P, points, Pen, GrayBrush))
        elementos.Add(New UñaSuperior2(P, points, Pen, GrayBrush))
        elementos.Add(New UñaSuperior3(P, points, Pen, GrayBrush))
        elementos.Add(New UñaSuperior4(P, points, Pen, GrayBrush))

        elementos.Add(New UñaInferior1(P, points, Pen, GrayBrush))
        elementos.Add(New UñaInferior2(P, points, Pen, GrayBrush))
        elementos.Add(New UñaInferior3(P, points, Pen, GrayBrush))
        elementos.Add(New UñaInferior4(P, points, Pen, GrayBrush))

        elementos.Add(New SostenUñaSuperior1(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaSuperior2(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaSuperior3(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaSuperior4(P, points, Nothing, Nothing))

        elementos.Add(New SostenUñaInferior1(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaInferior2(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaInferior3(P, points, Nothing, Nothing))
        elementos.Add(New SostenUñaInferior4(P, points, Nothing, Nothing))

        ' The upper and lower Mensula parts form one run of eight entries here. The lug and holder
        ' groups, by contrast, are split into separate blocks of four.
        elementos.Add(New MensulaSuperior1(P, points, Nothing, Nothing))
        elementos.Add(New MensulaSuperior2(P, points, Nothing, Nothing))
        elementos.Add(New MensulaSuperior3(P, points, Nothing, Nothing))
        elementos.Add(New MensulaSuperior4(P, points, Nothing, Nothing))
        elementos.Add(New MensulaInferior1(P, points, Nothing, Nothing))
        elementos.Add(New MensulaInferior2(P, points, Nothing, Nothing))
        elementos.Add(New MensulaInferior3(P, points, Nothing, Nothing))
        elementos.Add(New MensulaInferior4(P, points, Nothing, Nothing))

        elementos.Add(New BarraDeCierre1(P, points, Pen, GrayBrush))
        elementos.Add(New BarraDeCierre2(P, points, Pen, GrayBrush))
        elementos.Add(New BarraDeCierre3(P, points, Pen, GrayBrush))
        elementos.Add(New BarraDeCierre4(P, points, Pen, GrayBrush))

        elementos.Add(New GuiaBarraDeCierre1(P, points, Nothing, Nothing))
        elementos.Add(New GuiaBarraDeCierre2(P, points, Nothing, Nothing))
        elementos.Add(New GuiaBarraDeCierre3(P, points, Nothing, Nothing))
        elementos.Add(New GuiaBarraDeCierre4(P, points, Nothing, Nothing))

        elementos.Add(New Manija1(P, points, Pen, GrayBrush))
        elementos.Add(New Manija2(P, points, Pen, GrayBrush))
        elementos.Add(New Manija3(P, points, Pen, GrayBrush))
        elementos.Add(New Manija4(P, points, Pen, GrayBrush))

        elementos.Add(New SoporteManija1(P, points, Nothing, Nothing))
        elementos.Add(New SoporteManija2(P, points, Nothing, Nothing))
        elementos.Add(New SoporteManija3(P, points, Nothing, Nothing))
        elementos.Add(New SoporteManija4(P, points, Nothing, Nothing))

        ' There are only two CordelPuerta parts, whereas the neighbouring numbered groups each
        ' have four.
        elementos.Add(New CordelPuerta1(P, points, Nothing, Nothing))
        elementos.Add(New CordelPuerta2(P, points, Nothing, Nothing))

        elementos.Add(New ConjuntoBaseRetenedor1(P, points, Pen, GrayBrush))
        elementos.Add(New ConjuntoBaseRetenedor2(P, points, Pen, GrayBrush))
        elementos.Add(New ConjuntoBaseRetenedor3(P, points, Pen, GrayBrush))
        elementos.Add(New ConjuntoBaseRetenedor4(P, points, Pen, GrayBrush))

        elementos.Add(New BaseRetenedor1(P, points, Nothing, Nothing))
        elementos.Add(New BaseRetenedor2(P, points, Nothing, Nothing))
        elementos.Add(New BaseRetenedor3(P, points, Nothing, Nothing))
        elementos.Add(New BaseRetenedor4(P, points, Nothing, Nothing))

        elementos.Add(New Retenedor1(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor2(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor3(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor4(P, points, Nothing, Nothing))

        ' EmpaqueYPlatina is the only part given GasketBrush. PlatinaDeEmpaque, EmpaqueDePuerta
        ' and RemateDeEmpaque get Nothing for both.
        elementos.Add(New EmpaqueYPlatina(P, points, Pen, GasketBrush))
        elementos.Add(New PlatinaDeEmpaque(P, points, Nothing, Nothing))

        elementos.Add(New EmpaqueDePuerta(P, points, Nothing, Nothing))

        elementos.Add(New RemateDeEmpaque(P, points, Nothing, Nothing))
        ' For each side and each D or F suffix, only the plain 15x20 ventilator receives the pen,
        ' and it gets Nothing as its brush. The 50x20 and Pequeño variants receive neither pen nor
        ' brush.
        elementos.Add(New VentiladorExtIzq15x20D(P, points, Pen, Nothing))
        elementos.Add(New VentiladorExtIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtIzq15x20PequeñoD(P, points, Nothing, Nothing))

        elementos.Add(New VentiladorExtIzq15x20F(P, points, Pen, Nothing))
        elementos.Add(New VentiladorExtIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtIzq15x20PequeñoF(P, points, Nothing, Nothing))

        elementos.Add(New VentiladorExtDer15x20D(P, points, Pen, Nothing))
        elementos.Add(New VentiladorExtDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20PequeñoD(P, points, Nothing, Nothing))

        elementos.Add(New VentiladorExtDer15x20F(P, points, Pen, Nothing))
        elementos.Add(New VentiladorExtDer50x20F(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20PequeñoF(P, points, Nothing, Nothing))
        ' The interior ventilators have no Pequeño variant, only 15x20 and 50x20 for each side and
        ' suffix. The 15x20 parts again get the pen without a brush.
        elementos.Add(New VentiladorIntIzq15x20D(P, points, Pen, Nothing))
        elementos.Add(New VentiladorIntIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorIntIzq15x20F(P, points, Pen, Nothing))
        elementos.Add(New VentiladorIntIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorIntDer15x20D(P, points, Pen, Nothing))
        elementos.Add(New VentiladorIntDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorIntDer15x20F(P, points, Pen, Nothing))
        elementos.Add(New VentiladorIntDer50x20F(P, points, Nothing, Nothing))
        ' Each Bolsillo gets the pen without a brush and is followed directly by its Tapa, which
        ' gets neither.
        elementos.Add(New BolsilloDerecho1(P, points, Pen, Nothing))
        elementos.Add(New TapaBolsilloDerecho1(P, points, Nothing, Nothing))
        elementos.Add(New BolsilloDerecho2(P, points, Pen, Nothing))
        elementos.Add(New TapaBolsilloDerecho2(P, points, Nothing, Nothing))

        elementos.Add(New BolsilloIzquierdo1(P, points, Pen, Nothing))
        elementos.Add(New TapaBolsilloIzquierdo1(P, points, Nothing, Nothing))
        elementos.Add(New BolsilloIzquierdo2(P, points, Pen, Nothing))
        elementos.Add(New TapaBolsilloIzquierdo2(P, points, Nothing, Nothing))

        ' PlacaGolpeo is the last part given BlueBrush. It therefore shares the single brush
        ' instance with the walls and frame, even though it is listed apart from them.
        elementos.Add(New PlacaGolpeo(P, points, Pen, BlueBrush))

        ' Three interior beam reinforcements are added here and two more after Interior and
        ' MantenimientoGeneralInterior. All five receive Nothing for pen and brush.
        elementos.Add(New RefuerzoIntVigaPosteriorSuperior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaFrontalSuperior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaFrontalInferior(P, points, Nothing, Nothing))

        elementos.Add(New Interior(P, points, Nothing, Nothing))
        elementos.Add(New MantenimientoGeneralInterior(P, points, Nothing, Nothing))

        elementos.Add(New RefuerzoIntVigaLateralIzquierdaSuperior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaLateralDerechaSuperior(P, points, Nothing, Nothing))
        elementos.Add(New AnillosSujecionCargaPanelIzquierdo(P, points, Nothing, Nothing))
        ' The parts below follow the same rule: Nothing for pen and brush unless listed with
        ' the pen.
        elementos.Add(New AnillosSujecionCargaPanelDerecho(P, points, Nothing, Nothing))
        ' TravesanoPisoPequeno gets Nothing, whereas TravesanoPiso near the top gets the pen and
        ' BlueBrush.
        elementos.Add(New TravesanoPisoPequeno(P, points, Nothing, Nothing))
        elementos.Add(New Tunel(P, points, Nothing, Nothing))
        elementos.Add(New LargueroDeTunel(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoPlatina(P, points, Nothing, Nothing))
        elementos.Add(New PlatinaDeTunel(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoLargueroDeTunel(P, points, Nothing, Nothing))
        ' The two longitudinal beams and the transverse beam end the list with the pen and no
        ' brush, the same pattern as the ventilators and pockets.
        elementos.Add(New VigaLongitudinalDerecha(P, points, Pen, Nothing))
        elementos.Add(New VigaLongitudinalIzquierda(P, points, Pen, Nothing))
        elementos.Add(New VigaTransversal(P, points, Pen, Nothing))
    End Sub


End Module
