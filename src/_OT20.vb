' Builds one fixed drawing model by appending a long, hard-coded sequence of element objects to a
' caller-owned list. A few brushes and one pen are created up front and shared: most constructors
' get the same pen and one of these brushes, and many get Nothing for pen, brush or both. Every
' constructor receives the same P array and points list, so all elements work from one shared set
' of coordinates. The order of the Add calls is the order the elements have in the list
' afterwards, since List(Of T).Add appends at the end.
Imports Econtainer.Container
Module _OT20
    ''' <summary>
    ''' Appends 181 elements to elementos, one per Add call below, without clearing it first, so
    ''' existing entries stay in front and calling this twice on the same list yields every element
    ''' twice. The list must already exist: a Nothing list fails with a NullReferenceException at
    ''' the first Add. P and points are passed straight through to every constructor without being
    ''' read or checked here.
    ''' </summary>
    Public Sub loadElementsOT20(ByRef elementos As List(Of Elemento), ByVal P() As Point, ByVal points As List(Of Point))
        Dim orangeBrush As System.Drawing.SolidBrush
        ' FromArgb with three arguments takes red, green and blue and sets alpha to 255, so this
        ' brush and the others built the same way are fully opaque. This one instance is passed to
        ' every element below that takes brush.
        Dim brush As New System.Drawing.SolidBrush(Color.FromArgb(0, 64, 128))
        Dim khakiBrush, darkGrayBrush, grayBrush, gasketBrush As System.Drawing.SolidBrush
        ' A single pen instance is shared by every element that takes a pen here, so a change to
        ' its colour or width through any one element is seen by all of them.
        Dim pen As New System.Drawing.Pen(Color.FromArgb(192, 192, 192))
        orangeBrush = New System.Drawing.SolidBrush(Color.FromArgb(192, 96, 0))
        darkGrayBrush = New System.Drawing.SolidBrush(Color.FromArgb(64, 64, 64))
        ' Same RGB values as darkGrayBrush but a separate object, so giving EmpaqueYPlatina a
        ' different colour only means changing this line, not the floor brush.
        gasketBrush = New System.Drawing.SolidBrush(Color.FromArgb(64, 64, 64))
        grayBrush = New System.Drawing.SolidBrush(Color.Gray)
        khakiBrush = New System.Drawing.SolidBrush(Color.DarkKhaki)
        ' The three panel elements share pen and brush, so they are drawn in the same outline and
        ' fill colours.
        elementos.Add(New PanelFrontal(P, points, pen, brush))
        elementos.Add(New PanelIzquierdo(P, points, pen, brush))
        elementos.Add(New PanelDerecho(P, points, pen, brush))
        ' CarpaTecho takes orangeBrush instead of brush; the same orange goes to each upper beam
        ' below, while the lower beams keep brush.
        elementos.Add(New CarpaTecho(P, points, pen, orangeBrush))
        ' Passing Nothing for both pen and brush leaves any colour choice to TravesanoTecho's own
        ' constructor; the same holds for every later Add that passes Nothing.
        elementos.Add(New TravesanoTecho(P, points, Nothing, Nothing))
        elementos.Add(New TravesanoPiso(P, points, pen, brush))
        ' Eight corner elements, each its own class, built with the same pen and brush; their
        ' relative order in the list is fixed by these lines.
        elementos.Add(New DadoPosteriorSuperiorIzquierdo(P, points, pen, brush))
        elementos.Add(New DadoPosteriorSuperiorDerecho(P, points, pen, brush))
        elementos.Add(New DadoPosteriorInferiorIzquierdo(P, points, pen, brush))
        elementos.Add(New DadoPosteriorInferiorDerecho(P, points, pen, brush))
        elementos.Add(New DadoFrontalrSuperiorIzquierdo(P, points, pen, brush))
        elementos.Add(New DadoFrontalSuperiorDerecho(P, points, pen, brush))
        elementos.Add(New DadoFrontalInferiorIzquierdo(P, points, pen, brush))
        elementos.Add(New DadoFrontalInferiorDerecho(P, points, pen, brush))
        ' Four post elements follow the corners, also sharing pen and brush.
        elementos.Add(New PostePosteriorIzquierdo(P, points, pen, brush))
        elementos.Add(New PostePosteriorDerecho(P, points, pen, brush))
        elementos.Add(New PosteFrontalIzquierdo(P, points, pen, brush))
        elementos.Add(New PosteFrontalDerecho(P, points, pen, brush))
        ' Beams come in upper and lower pairs per side; in each pair the upper one gets
        ' orangeBrush and the lower one gets brush.
        elementos.Add(New VigaFrontalSuperior(P, points, pen, orangeBrush))
        elementos.Add(New VigaFrontalInferior(P, points, pen, brush))
        elementos.Add(New VigaLateralIzquierdaSuperior(P, points, pen, orangeBrush))
        elementos.Add(New VigaLateralIzquierdaInferior(P, points, pen, brush))
        elementos.Add(New VigaLateralDerechaSuperior(P, points, pen, orangeBrush))
        elementos.Add(New VigaLateralDerechaInferior(P, points, pen, brush))
        elementos.Add(New VigaPosteriorSuperior(P, points, pen, orangeBrush))
        elementos.Add(New VigaPosteriorInferior(P, points, pen, brush))
        ' Of the four floor elements only PisoLaminado30CM gets a pen and darkGrayBrush; the next
        ' three get Nothing for both.
        elementos.Add(New PisoLaminado30CM(P, points, pen, darkGrayBrush))
        elementos.Add(New PisoPlywood120CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoPlank35CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoTratamiento15CM(P, points, Nothing, Nothing))
        ' Door panels take pen and brush, while the frame, reinforcement and bar elements after
        ' them take Nothing for both.
        elementos.Add(New PanelPuertaIzquierdo(P, points, pen, brush))
        elementos.Add(New PanelPuertaDerecho(P, points, pen, brush))
        elementos.Add(New MarcoPuertaIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New MarcoPuertaDerecho(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoPuertaIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoPuertaDerecho(P, points, Nothing, Nothing))
        elementos.Add(New BarraJL(P, points, Nothing, Nothing))
        elementos.Add(New BarraJR(P, points, Nothing, Nothing))
        ' Hinge elements are numbered 1 to 4 on each side, and each number is a distinct class, so
        ' adding a fifth hinge means a new class and a new Add here. Only the Bisagra entries get
        ' pen and brush; the Aleta, Pin and OjosYPin sets after them take Nothing.
        elementos.Add(New BisagraPosteriorIzquierda1(P, points, pen, brush))
        elementos.Add(New BisagraPosteriorIzquierda2(P, points, pen, brush))
        elementos.Add(New BisagraPosteriorIzquierda3(P, points, pen, brush))
        elementos.Add(New BisagraPosteriorIzquierda4(P, points, pen, brush))
        elementos.Add(New BisagraPosteriorDerecha1(P, points, pen, brush))
        elementos.Add(New BisagraPosteriorDerecha2(P, points, pen, brush))
        elementos.Add(New BisagraPosteriorDerecha3(P, points, pen, brush))
        elementos.Add(New BisagraPosteriorDerecha4(P, points, pen, brush))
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
        ' PlacaCSC is the only element given khakiBrush; the plate, marking and seal elements
        ' after it all take Nothing for pen and brush.
        elementos.Add(New PlacaCSC(P, points, pen, khakiBrush))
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
        ' Eight Uña elements, numbered 1 to 4 for Superior and for Inferior, share pen and
        ' grayBrush; their Sosten and Mensula counterparts that follow take Nothing.
        elementos.Add(New UñaSuperior1(P, points, pen, grayBrush))
        elementos.Add(New UñaSuperior2(P, points, pen, grayBrush))
        elementos.Add(New UñaSuperior3(P, points, pen, grayBrush))
        elementos.Add(New UñaSuperior4(P, points, pen, grayBrush))
        elementos.Add(New UñaInferior1(P, points, pen, grayBrush))
        elementos.Add(New UñaInferior2(P, points, pen, grayBrush))
        elementos.Add(New UñaInferior3(P, points, pen, grayBrush))
        elementos.Add(New UñaInferior4(P, points, pen, grayBrush))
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
        ' The four BarraDeCierre elements use grayBrush, and their four guides follow with
        ' Nothing, keeping the numbering in step with the bars.
        elementos.Add(New BarraDeCierre1(P, points, pen, grayBrush))
        elementos.Add(New BarraDeCierre2(P, points, pen, grayBrush))
        elementos.Add(New BarraDeCierre3(P, points, pen, grayBrush))
        elementos.Add(New BarraDeCierre4(P, points, pen, grayBrush))
        elementos.Add(New GuiaBarraDeCierre1(P, points, Nothing, Nothing))
        elementos.Add(New GuiaBarraDeCierre2(P, points, Nothing, Nothing))
        elementos.Add(New GuiaBarraDeCierre3(P, points, Nothing, Nothing))
        elementos.Add(New GuiaBarraDeCierre4(P, points, Nothing, Nothing))
        ' The Manija elements use pen and grayBrush; SoporteManija 1 to 4 and the two CordelPuerta
        ' entries get Nothing.
        elementos.Add(New Manija1(P, points, pen, grayBrush))
        elementos.Add(New Manija2(P, points, pen, grayBrush))
        elementos.Add(New Manija3(P, points, pen, grayBrush))
        elementos.Add(New Manija4(P, points, pen, grayBrush))
        elementos.Add(New SoporteManija1(P, points, Nothing, Nothing))
        elementos.Add(New SoporteManija2(P, points, Nothing, Nothing))
        elementos.Add(New SoporteManija3(P, points, Nothing, Nothing))
        elementos.Add(New SoporteManija4(P, points, Nothing, Nothing))
        elementos.Add(New CordelPuerta1(P, points, Nothing, Nothing))
        elementos.Add(New CordelPuerta2(P, points, Nothing, Nothing))
        ' ConjuntoBaseRetenedor 1 to 4 get pen and grayBrush, while the separate BaseRetenedor and
        ' Retenedor entries numbered 1 to 4 get Nothing.
        elementos.Add(New ConjuntoBaseRetenedor1(P, points, pen, grayBrush))
        elementos.Add(New ConjuntoBaseRetenedor2(P, points, pen, grayBrush))
        elementos.Add(New ConjuntoBaseRetenedor3(P, points, pen, grayBrush))
        elementos.Add(New ConjuntoBaseRetenedor4(P, points, pen, grayBrush))
        elementos.Add(New BaseRetenedor1(P, points, Nothing, Nothing))
        elementos.Add(New BaseRetenedor2(P, points, Nothing, Nothing))
        elementos.Add(New BaseRetenedor3(P, points, Nothing, Nothing))
        elementos.Add(New BaseRetenedor4(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor1(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor2(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor3(P, points, Nothing, Nothing))
        elementos.Add(New Retenedor4(P, points, Nothing, Nothing))
        ' EmpaqueYPlatina is the only user of gasketBrush; the three gasket-related elements after
        ' it take Nothing.
        elementos.Add(New EmpaqueYPlatina(P, points, pen, gasketBrush))
        elementos.Add(New PlatinaDeEmpaque(P, points, Nothing, Nothing))
        elementos.Add(New EmpaqueDePuerta(P, points, Nothing, Nothing))
        elementos.Add(New RemateDeEmpaque(P, points, Nothing, Nothing))
        ' Ventilador entries with 15x20 in the name but no Pequeño get pen and Nothing for brush;
        ' 50x20 and Pequeño entries get Nothing for both. Each Ext side has six entries and each
        ' Int side four, with no Pequeño variant among the Int ones.
        elementos.Add(New VentiladorExtIzq15x20D(P, points, pen, Nothing))
        elementos.Add(New VentiladorExtIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtIzq15x20PequeñoD(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtIzq15x20F(P, points, pen, Nothing))
        elementos.Add(New VentiladorExtIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtIzq15x20PequeñoF(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20D(P, points, pen, Nothing))
        elementos.Add(New VentiladorExtDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20PequeñoD(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20F(P, points, pen, Nothing))
        elementos.Add(New VentiladorExtDer50x20F(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorExtDer15x20PequeñoF(P, points, Nothing, Nothing))
        ' The Int fan entries repeat the Ext pattern without the Pequeño class, so each Int side
        ' adds four entries: pen for the 15x20 ones, Nothing for the 50x20 ones.
        elementos.Add(New VentiladorIntIzq15x20D(P, points, pen, Nothing))
        elementos.Add(New VentiladorIntIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorIntIzq15x20F(P, points, pen, Nothing))
        elementos.Add(New VentiladorIntIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorIntDer15x20D(P, points, pen, Nothing))
        elementos.Add(New VentiladorIntDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New VentiladorIntDer15x20F(P, points, pen, Nothing))
        elementos.Add(New VentiladorIntDer50x20F(P, points, Nothing, Nothing))
        ' Each Bolsillo is followed at once by its TapaBolsillo with the same side and number; the
        ' Bolsillo gets pen and no brush, the Tapa gets Nothing for both.
        elementos.Add(New BolsilloDerecho1(P, points, pen, Nothing))
        elementos.Add(New TapaBolsilloDerecho1(P, points, Nothing, Nothing))
        elementos.Add(New BolsilloDerecho2(P, points, pen, Nothing))
        elementos.Add(New TapaBolsilloDerecho2(P, points, Nothing, Nothing))
        elementos.Add(New BolsilloIzquierdo1(P, points, pen, Nothing))
        elementos.Add(New TapaBolsilloIzquierdo1(P, points, Nothing, Nothing))
        elementos.Add(New BolsilloIzquierdo2(P, points, pen, Nothing))
        elementos.Add(New TapaBolsilloIzquierdo2(P, points, Nothing, Nothing))
        ' PlacaGolpeo is the last element here to get pen and brush; every Add after it passes
        ' Nothing for both.
        elementos.Add(New PlacaGolpeo(P, points, pen, brush))
        elementos.Add(New RefuerzoIntVigaPosteriorSuperior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaFrontalSuperior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaFrontalInferior(P, points, Nothing, Nothing))
        ' Interior sits between the Refuerzo entries rather than at the end, so any code that
        ' walks elementos in order meets it in this position.
        elementos.Add(New Interior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaLateralIzquierdaSuperior(P, points, Nothing, Nothing))
        elementos.Add(New RefuerzoIntVigaLateralDerechaSuperior(P, points, Nothing, Nothing))
        ' Paired left and right entries are not always added in the same side order: the Anillos
        ' pair adds Izquierdo first, the Ojalete pair adds Derecho first.
        elementos.Add(New AnillosSujecionCargaPanelIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New AnillosSujecionCargaPanelDerecho(P, points, Nothing, Nothing))
        elementos.Add(New OjaleteCarpaPanelDerecho(P, points, Nothing, Nothing))
        elementos.Add(New OjaleteCarpaPanelIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New AlambreLona(P, points, Nothing, Nothing))
        elementos.Add(New PasadorOpenTop(P, points, Nothing, Nothing))
        ' CadenaPasadorOpenTop is the last element appended, so after this call it is the final
        ' entry in elementos.
        elementos.Add(New CadenaPasadorOpenTop(P, points, Nothing, Nothing))
    End Sub
End Module
