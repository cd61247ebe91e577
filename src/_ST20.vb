' Builds the list of drawable parts for one container layout by appending one instance of each
' Container part class to a list the caller supplies, in a fixed order. A small set of GDI+
' brushes and one light-gray pen are created first. Each part receives the shared point array P,
' the shared points list, and either one of those drawing objects or Nothing. The routine does no
' geometry itself: every part constructor gets the same P and points, so any difference between
' parts comes from the part classes. Each part's position in elementos follows the order of the
' Add calls below.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Module _ST20
    ''' <summary>
    ''' Appends 184 parts to elementos and never clears it. Calling it twice on the same list leaves
    ''' every part in it twice, and parts already in the list stay ahead of these. No parameter is
    ''' reassigned, so the caller keeps the same list, array and points objects it passed. If
    ''' elementos is Nothing, the first Add throws a NullReferenceException after the brushes and
    ''' pen are already built. P and points are reference types passed unchanged to every
    ''' constructor, so all parts receive the same array and list instances.
    ''' </summary>
    Sub loadElementsST20(ByRef elementos As List(Of Container.Elemento), ByRef P() As Container.Point, ByRef points As List(Of Container.Point))
        ' Dark blue fill (R 0, G 64, B 128) shared by the Panel, TravesanoPiso, Dado, Poste, Viga,
        ' PanelPuerta and Bisagra parts and by PlacaGolpeo. Since one instance serves all of them,
        ' changing this color changes every one of those parts at once.
        Dim filling_brush As SolidBrush = New SolidBrush(Color.FromArgb(0, 64, 128))
        ' The five material brushes are declared here and assigned below. Each goes to its own
        ' group of parts, so one material's color can be changed without touching another group.
        Dim solid_brush_steel_dark_burnished As SolidBrush
        Dim solid_brush_steel_dark_hot_rolled As SolidBrush
        Dim solid_brush_steel_dark_avarage As SolidBrush
        Dim solid_brush_csc_plate As SolidBrush
        Dim solid_brush_galvanized_steel As SolidBrush

        ' The single pen (R, G and B all 192) is passed to every part that gets a pen. Parts given
        ' Nothing in this position receive no pen from this routine.
        Dim pen_inner_structure As Pen = New Pen(Color.FromArgb(192, 192, 192))

        ' The hot-rolled and average brushes have the same RGB (64, 64, 64) but are separate
        ' objects. Hot-rolled goes only to PisoLaminado30CM and average only to EmpaqueYPlatina,
        ' so either color can change without affecting the other part.
        solid_brush_steel_dark_hot_rolled = New SolidBrush(Color.FromArgb(64, 64, 64))
        solid_brush_steel_dark_avarage = New SolidBrush(Color.FromArgb(64, 64, 64))
        ' Color.Gray is R, G and B 128. This brush is shared by the Uña, BarraDeCierre, Manija and
        ' ConjuntoBaseRetenedor parts.
        solid_brush_steel_dark_burnished = New SolidBrush(Color.Gray) 'Gris oscuro con mucha intensidad
        ' Goldenrod is used only by the four PlacaRefuerzo parts.
        solid_brush_galvanized_steel = New SolidBrush(Color.Goldenrod)
        ' DarkKhaki is used only by PlacaCSC.
        solid_brush_csc_plate = New SolidBrush(Color.DarkKhaki)

        ' The trailing numbers on the first seventeen entries are 1-based positions. When
        ' elementos starts empty, PanelFrontal lands at index 0 as number 1, and
        ' PosteFrontalDerecho lands at index 16 as number 17. Inserting or removing an Add above
        ' any entry shifts the index of every later part, so any code that looks parts up by index
        ' would then see different parts.
        elementos.Add(New Container.PanelFrontal(P, points, pen_inner_structure, filling_brush)) '1
        elementos.Add(New Container.PanelIzquierdo(P, points, pen_inner_structure, filling_brush)) '2
        elementos.Add(New Container.PanelDerecho(P, points, pen_inner_structure, filling_brush)) '3
        elementos.Add(New Container.PanelTecho(P, points, pen_inner_structure, filling_brush)) '4
        elementos.Add(New Container.TravesanoPiso(P, points, pen_inner_structure, filling_brush)) '5
        ' The Dado entries run Posterior before Frontal, and within each side Superior before
        ' Inferior and Izquierdo before Derecho. That puts them at numbers 6 to 13.
        elementos.Add(New Container.DadoPosteriorSuperiorIzquierdo(P, points, pen_inner_structure, filling_brush)) '6
        elementos.Add(New Container.DadoPosteriorSuperiorDerecho(P, points, pen_inner_structure, filling_brush)) '7
        elementos.Add(New Container.DadoPosteriorInferiorIzquierdo(P, points, pen_inner_structure, filling_brush)) '8
        elementos.Add(New Container.DadoPosteriorInferiorDerecho(P, points, pen_inner_structure, filling_brush)) '9
        elementos.Add(New Container.DadoFrontalrSuperiorIzquierdo(P, points, pen_inner_structure, filling_brush)) '10
        elementos.Add(New Container.DadoFrontalSuperiorDerecho(P, points, pen_inner_structure, filling_brush)) '11
        elementos.Add(New Container.DadoFrontalInferiorIzquierdo(P, points, pen_inner_structure, filling_brush)) '12
        elementos.Add(New Container.DadoFrontalInferiorDerecho(P, points, pen_inner_structure, filling_brush)) '13
        elementos.Add(New Container.PostePosteriorIzquierdo(P, points, pen_inner_structure, filling_brush)) '14
        elementos.Add(New Container.PostePosteriorDerecho(P, points, pen_inner_structure, filling_brush)) '15
        elementos.Add(New Container.PosteFrontalIzquierdo(P, points, pen_inner_structure, filling_brush)) '16
        elementos.Add(New Container.PosteFrontalDerecho(P, points, pen_inner_structure, filling_brush)) '17
        ' The entries from here on carry no number. Continuing the count, VigaFrontalSuperior is
        ' number 18, or index 17 on a list that started empty.
        elementos.Add(New Container.VigaFrontalSuperior(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.VigaFrontalInferior(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.VigaLateralIzquierdaSuperior(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.VigaLateralIzquierdaInferior(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.VigaLateralDerechaSuperior(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.VigaLateralDerechaInferior(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.VigaPosteriorSuperior(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.VigaPosteriorInferior(P, points, pen_inner_structure, filling_brush))
        ' Parts built with Nothing for both pen and brush receive no drawing object from this
        ' routine. Whatever they draw with, if anything, is decided in their own class.
        elementos.Add(New Container.PlatinaExtensionPosterior(P, points, Nothing, Nothing))
        elementos.Add(New Container.PlatinaExtensionFrontal(P, points, Nothing, Nothing))
        ' The four PlacaRefuerzo parts share one galvanized brush instance together with the
        ' structural pen.
        elementos.Add(New Container.PlacaRefuerzoPosteriorIzquierda(P, points, pen_inner_structure, solid_brush_galvanized_steel))
        elementos.Add(New Container.PlacaRefuerzoPosteriorDerecha(P, points, pen_inner_structure, solid_brush_galvanized_steel))
        elementos.Add(New Container.PlacaRefuerzoFrontalIzquierda(P, points, pen_inner_structure, solid_brush_galvanized_steel))
        elementos.Add(New Container.PlacaRefuerzoFrontalDerecha(P, points, pen_inner_structure, solid_brush_galvanized_steel))
        ' PisoLaminado30CM is the only floor part given drawing objects. The five Piso parts that
        ' follow get Nothing for both.
        elementos.Add(New Container.PisoLaminado30CM(P, points, pen_inner_structure, solid_brush_steel_dark_hot_rolled))
        elementos.Add(New Container.PisoPlywood120CM(P, points, Nothing, Nothing))
        elementos.Add(New Container.PisoInterior(P, points, Nothing, Nothing))
        elementos.Add(New Container.Piso45CM(P, points, Nothing, Nothing))
        elementos.Add(New Container.PisoPlank35CM(P, points, Nothing, Nothing))
        elementos.Add(New Container.PisoTratamiento15CM(P, points, Nothing, Nothing))
        ' Door panels reuse the structural pen and the dark blue fill, like the outer panels
        ' above. The MarcoPuerta, RefuerzoPuerta and Barra parts after them get neither.
        elementos.Add(New Container.PanelPuertaIzquierdo(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.PanelPuertaDerecho(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.MarcoPuertaIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New Container.MarcoPuertaDerecho(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoPuertaIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoPuertaDerecho(P, points, Nothing, Nothing))
        elementos.Add(New Container.BarraJL(P, points, Nothing, Nothing))
        elementos.Add(New Container.BarraJR(P, points, Nothing, Nothing))
        ' The eight Bisagra parts, four per side and numbered 1 to 4, get the structural pen and
        ' fill. The Aleta, Pin and OjosYPin groups below have eight parts each in the same
        ' side-then-number order, and all of them get Nothing.
        elementos.Add(New Container.BisagraPosteriorIzquierda1(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.BisagraPosteriorIzquierda2(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.BisagraPosteriorIzquierda3(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.BisagraPosteriorIzquierda4(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.BisagraPosteriorDerecha1(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.BisagraPosteriorDerecha2(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.BisagraPosteriorDerecha3(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.BisagraPosteriorDerecha4(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.AletaBisagraPosteriorIzquierda1(P, points, Nothing, Nothing))
        elementos.Add(New Container.AletaBisagraPosteriorIzquierda2(P, points, Nothing, Nothing))
        elementos.Add(New Container.AletaBisagraPosteriorIzquierda3(P, points, Nothing, Nothing))
        elementos.Add(New Container.AletaBisagraPosteriorIzquierda4(P, points, Nothing, Nothing))
        elementos.Add(New Container.AletaBisagraPosteriorDerecha1(P, points, Nothing, Nothing))
        elementos.Add(New Container.AletaBisagraPosteriorDerecha2(P, points, Nothing, Nothing))
        elementos.Add(New Container.AletaBisagraPosteriorDerecha3(P, points, Nothing, Nothing))
        elementos.Add(New Container.AletaBisagraPosteriorDerecha4(P, points, Nothing, Nothing))
        elementos.Add(New Container.PinBisagraPosteriorIzquierda1(P, points, Nothing, Nothing))
        elementos.Add(New Container.PinBisagraPosteriorIzquierda2(P, points, Nothing, Nothing))
        elementos.Add(New Container.PinBisagraPosteriorIzquierda3(P, points, Nothing, Nothing))
        elementos.Add(New Container.PinBisagraPosteriorIzquierda4(P, points, Nothing, Nothing))
        elementos.Add(New Container.PinBisagraPosteriorDerecha1(P, points, Nothing, Nothing))
        elementos.Add(New Container.PinBisagraPosteriorDerecha2(P, points, Nothing, Nothing))
        elementos.Add(New Container.PinBisagraPosteriorDerecha3(P, points, Nothing, Nothing))
        elementos.Add(New Container.PinBisagraPosteriorDerecha4(P, points, Nothing, Nothing))
        elementos.Add(New Container.OjosYPinBisagraPosteriorIzquierda1(P, points, Nothing, Nothing))
        elementos.Add(New Container.OjosYPinBisagraPosteriorIzquierda2(P, points, Nothing, Nothing))
        elementos.Add(New Container.OjosYPinBisagraPosteriorIzquierda3(P, points, Nothing, Nothing))
        elementos.Add(New Container.OjosYPinBisagraPosteriorIzquierda4(P, points, Nothing, Nothing))
        elementos.Add(New Container.OjosYPinBisagraPosteriorDerecha1(P, points, Nothing, Nothing))
        elementos.Add(New Container.OjosYPinBisagraPosteriorDerecha2(P, points, Nothing, Nothing))
        elementos.Add(New Container.OjosYPinBisagraPosteriorDerecha3(P, points, Nothing, Nothing))
        elementos.Add(New Container.OjosYPinBisagraPosteriorDerecha4(P, points, Nothing, Nothing))
        ' PlacaCSC is the only part given the DarkKhaki brush. The plate, marking and door-lock
        ' parts after it, through ZunchosAdheridos, get Nothing.
        elementos.Add(New Container.PlacaCSC(P, points, pen_inner_structure, solid_brush_csc_plate))
        elementos.Add(New Container.PlacaTIR(P, points, Nothing, Nothing))
        elementos.Add(New Container.SiglaDigitoNumero(P, points, Nothing, Nothing))
        elementos.Add(New Container.CintaAdherida(P, points, Nothing, Nothing))
        elementos.Add(New Container.Calcomanias(P, points, Nothing, Nothing))
        elementos.Add(New Container.CalcomaniasIMO(P, points, Nothing, Nothing))
        elementos.Add(New Container.CalcomaniasMT(P, points, Nothing, Nothing))
        elementos.Add(New Container.Digitos(P, points, Nothing, Nothing))
        elementos.Add(New Container.SeguroPuerta(P, points, Nothing, Nothing))
        elementos.Add(New Container.PalosYPuntillas(P, points, Nothing, Nothing))
        elementos.Add(New Container.ZunchosAdheridos(P, points, Nothing, Nothing))
        ' The eight Uña parts, BarraDeCierre 1 to 4, Manija 1 to 4 and ConjuntoBaseRetenedor 1 to
        ' 4 all share the one burnished brush instance. That makes 20 parts drawing from a single
        ' object.
        elementos.Add(New Container.UñaSuperior1(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.UñaSuperior2(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.UñaSuperior3(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.UñaSuperior4(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.UñaInferior1(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.UñaInferior2(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.UñaInferior3(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.UñaInferior4(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        ' The SostenUña and Mensula groups repeat the Superior 1 to 4, Inferior 1 to 4 order of
        ' the Uña group, and all of them get Nothing for pen and brush.
        elementos.Add(New Container.SostenUñaSuperior1(P, points, Nothing, Nothing))
        elementos.Add(New Container.SostenUñaSuperior2(P, points, Nothing, Nothing))
        elementos.Add(New Container.SostenUñaSuperior3(P, points, Nothing, Nothing))
        elementos.Add(New Container.SostenUñaSuperior4(P, points, Nothing, Nothing))
        elementos.Add(New Container.SostenUñaInferior1(P, points, Nothing, Nothing))
        elementos.Add(New Container.SostenUñaInferior2(P, points, Nothing, Nothing))
        elementos.Add(New Container.SostenUñaInferior3(P, points, Nothing, Nothing))
        elementos.Add(New Container.SostenUñaInferior4(P, points, Nothing, Nothing))
        elementos.Add(New Container.MensulaSuperior1(P, points, Nothing, Nothing))
        elementos.Add(New Container.MensulaSuperior2(P, points, Nothing, Nothing))
        elementos.Add(New Container.MensulaSuperior3(P, points, Nothing, Nothing))
        elementos.Add(New Container.MensulaSuperior4(P, points, Nothing, Nothing))
        elementos.Add(New Container.MensulaInferior1(P, points, Nothing, Nothing))
        elementos.Add(New Container.MensulaInferior2(P, points, Nothing, Nothing))
        elementos.Add(New Container.MensulaInferior3(P, points, Nothing, Nothing))
        elementos.Add(New Container.MensulaInferior4(P, points, Nothing, Nothing))
        ' Each BarraDeCierre part is followed later by a GuiaBarraDeCierre group of four, and each
        ' Manija by a SoporteManija group of four. The Guia and Soporte parts get Nothing.
        elementos.Add(New Container.BarraDeCierre1(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.BarraDeCierre2(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.BarraDeCierre3(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.BarraDeCierre4(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.GuiaBarraDeCierre1(P, points, Nothing, Nothing))
        elementos.Add(New Container.GuiaBarraDeCierre2(P, points, Nothing, Nothing))
        elementos.Add(New Container.GuiaBarraDeCierre3(P, points, Nothing, Nothing))
        elementos.Add(New Container.GuiaBarraDeCierre4(P, points, Nothing, Nothing))
        elementos.Add(New Container.Manija1(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.Manija2(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.Manija3(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.Manija4(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.SoporteManija1(P, points, Nothing, Nothing))
        elementos.Add(New Container.SoporteManija2(P, points, Nothing, Nothing))
        elementos.Add(New Container.SoporteManija3(P, points, Nothing, Nothing))
        elementos.Add(New Container.SoporteManija4(P, points, Nothing, Nothing))
        ' CordelPuerta has only two entries, unlike the four-part groups around it.
        elementos.Add(New Container.CordelPuerta1(P, points, Nothing, Nothing))
        elementos.Add(New Container.CordelPuerta2(P, points, Nothing, Nothing))
        ' Each ConjuntoBaseRetenedor gets the burnished brush. The BaseRetenedor and Retenedor
        ' groups of four that follow get Nothing.
        elementos.Add(New Container.ConjuntoBaseRetenedor1(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.ConjuntoBaseRetenedor2(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.ConjuntoBaseRetenedor3(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.ConjuntoBaseRetenedor4(P, points, pen_inner_structure, solid_brush_steel_dark_burnished))
        elementos.Add(New Container.BaseRetenedor1(P, points, Nothing, Nothing))
        elementos.Add(New Container.BaseRetenedor2(P, points, Nothing, Nothing))
        elementos.Add(New Container.BaseRetenedor3(P, points, Nothing, Nothing))
        elementos.Add(New Container.BaseRetenedor4(P, points, Nothing, Nothing))
        elementos.Add(New Container.Retenedor1(P, points, Nothing, Nothing))
        elementos.Add(New Container.Retenedor2(P, points, Nothing, Nothing))
        elementos.Add(New Container.Retenedor3(P, points, Nothing, Nothing))
        elementos.Add(New Container.Retenedor4(P, points, Nothing, Nothing))
        ' EmpaqueYPlatina is the only user of the average brush. The three related parts after it
        ' get Nothing for both.
        elementos.Add(New Container.EmpaqueYPlatina(P, points, pen_inner_structure, solid_brush_steel_dark_avarage))
        elementos.Add(New Container.PlatinaDeEmpaque(P, points, Nothing, Nothing))
        elementos.Add(New Container.EmpaqueDePuerta(P, points, Nothing, Nothing))
        elementos.Add(New Container.RemateDeEmpaque(P, points, Nothing, Nothing))
        ' Among the vent parts, those named 15x20 without Pequeño get the pen but a Nothing brush,
        ' so they receive a pen and no fill. The 50x20 and Pequeño variants get neither. Each
        ' exterior side has six vent entries (three D, three F), and each interior side has four.
        elementos.Add(New Container.VentiladorExtIzq15x20D(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.VentiladorExtIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtIzq15x20PequeñoD(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtIzq15x20F(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.VentiladorExtIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtIzq15x20PequeñoF(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtDer15x20D(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.VentiladorExtDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtDer15x20PequeñoD(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtDer15x20F(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.VentiladorExtDer50x20F(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtDer15x20PequeñoF(P, points, Nothing, Nothing))
        ' The interior vent entries drop the Pequeño variant but keep the same pattern: the pen
        ' only for 15x20, and nothing for 50x20.
        elementos.Add(New Container.VentiladorIntIzq15x20D(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.VentiladorIntIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorIntIzq15x20F(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.VentiladorIntIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorIntDer15x20D(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.VentiladorIntDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorIntDer15x20F(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.VentiladorIntDer50x20F(P, points, Nothing, Nothing))
        ' Each Bolsillo gets the pen with a Nothing brush and is followed right away by its Tapa
        ' part, which gets neither. The order is Derecho 1, Derecho 2, Izquierdo 1, Izquierdo 2.
        elementos.Add(New Container.BolsilloDerecho1(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.TapaBolsilloDerecho1(P, points, Nothing, Nothing))
        elementos.Add(New Container.BolsilloDerecho2(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.TapaBolsilloDerecho2(P, points, Nothing, Nothing))
        elementos.Add(New Container.BolsilloIzquierdo1(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.TapaBolsilloIzquierdo1(P, points, Nothing, Nothing))
        elementos.Add(New Container.BolsilloIzquierdo2(P, points, pen_inner_structure, Nothing))
        elementos.Add(New Container.TapaBolsilloIzquierdo2(P, points, Nothing, Nothing))

        ' PlacaGolpeo goes back to the structural pen and dark blue fill. The nine parts after it,
        ' to the end of the list, get Nothing for both.
        elementos.Add(New Container.PlacaGolpeo(P, points, pen_inner_structure, filling_brush))
        elementos.Add(New Container.RefuerzoIntVigaPosteriorSuperior(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoIntVigaFrontalSuperior(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoIntVigaFrontalInferior(P, points, Nothing, Nothing))
        ' Interior and MantenimientoGeneralInterior sit between the reinforcement parts, so their
        ' list positions also depend on this exact order.
        elementos.Add(New Container.Interior(P, points, Nothing, Nothing))
        elementos.Add(New Container.MantenimientoGeneralInterior(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoIntVigaLateralIzquierdaSuperior(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoIntVigaLateralDerechaSuperior(P, points, Nothing, Nothing))
        ' These last two Adds close the list. If the list started empty,
        ' AnillosSujecionCargaPanelDerecho ends at index 183 as the 184th part.
        elementos.Add(New Container.AnillosSujecionCargaPanelIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New Container.AnillosSujecionCargaPanelDerecho(P, points, Nothing, Nothing))

    End Sub
End Module
