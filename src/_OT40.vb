''' <summary>
''' Builds the full set of drawable parts for one container model by appending a new piece object to
''' a list the caller supplies, one Add per part, 191 in all. Every piece receives the same point
''' array P and the same point list, so all parts are placed from one shared set of coordinates.
''' Colour comes from one edge pen and six fill brushes, created once per call and passed by
''' reference to many pieces. Pieces given Nothing for pen or brush get no colour from this module.
''' The order of the Add calls fixes each part's index in the list.
''' </summary>
Module _OT40

    ''' <summary>
    ''' Appends to elementos without clearing it. Calling twice on the same list leaves every part
    ''' in it twice, and a list that already holds items pushes each new part's index up by that
    ''' count. Although declared ByRef, the list variable is never reassigned and only Add is used,
    ''' so the caller's own list object grows. If elementos is Nothing, the first Add raises
    ''' NullReferenceException. If a constructor throws partway, the parts added before it stay in
    ''' the list. P and points are handed unchanged to every constructor.
    ''' </summary>
    Sub loadElementsOT40(ByRef elementos As List(Of Container.Elemento), ByVal P() As Container.Point, ByVal points As List(Of Container.Point))

        'Pincel para sombrear las caras del contenedor
        Dim AzulOficial As New SolidBrush(Color.FromArgb(0, 64, 128))
        ' The pen and brushes are created anew on each call and are not disposed here. Pieces
        ' receive these same instances, so disposing them before return would hand those pieces a
        ' disposed object if they keep it. Color.FromArgb with three arguments gives fully opaque
        ' colours, so PisoGris and Asfalto match in colour though they are separate objects. Every
        ' piece that takes an edge pen takes this single pen instance.
        Dim pincelBordeCara As New System.Drawing.Pen(System.Drawing.Color.FromArgb(192, 192, 192))
        'Pincel para la carpa y las vigas superiores
        Dim NaranjaOscuro As New SolidBrush(Color.FromArgb(192, 96, 0))
        'Pincel para sombrear piso
        Dim PisoGris As New SolidBrush(Color.FromArgb(64, 64, 64))
        'Pincel para el empaque de puerta
        Dim Asfalto As New SolidBrush(Color.FromArgb(64, 64, 64))
        'Pincel para uñas, barras de cierre, manijas y retenedores
        Dim Plomo As New SolidBrush(Color.Gray)
        'Pincel para la placa CSC
        Dim CremaHueso As New SolidBrush(Color.DarkKhaki)

        'Creamos cada una de las piezas del sistema

        elementos.Add(New Container.PanelFrontal(P, points, pincelBordeCara, AzulOficial)) '1. Pieza, Panel Frontal
        ' Starting from an empty list, the front panel lands at index 0, this left panel at 1 and
        ' the right panel at 2, and the final Add puts CadenaPasadorOpenTop at index 190.
        ' Inserting or removing any call shifts the index of every later part by one.
        elementos.Add(New Container.PanelIzquierdo(P, points, pincelBordeCara, AzulOficial)) '02 Pieza, Panel Izquierdo 
        elementos.Add(New Container.PanelDerecho(P, points, pincelBordeCara, AzulOficial)) '03 Pieza, Panel Derecho
        ' The roof cover takes NaranjaOscuro, a brush it shares only with the four upper beams
        ' added later. Every other coloured shell and frame part takes AzulOficial.
        elementos.Add(New Container.CarpaTecho(P, points, pincelBordeCara, NaranjaOscuro)) '04 Pieza, Carpa del Techo
        ' Passing Nothing for both pen and brush gives this piece no colour from this module. The
        ' same holds for every later call written this way, such as the floor layers, hinge fins
        ' and pins, labels, fittings and tunnel parts.
        elementos.Add(New Container.TravesanoTecho(P, points, Nothing, Nothing)) '05 Pieza, Travesaño Superior
        elementos.Add(New Container.TravesanoPiso(P, points, pincelBordeCara, AzulOficial)) '06 Pieza Travesaño del piso
        ' Eight corner blocks are added, rear group before front group. Within each group the
        ' upper pair comes before the lower pair, and left comes before right. All of them take
        ' the border pen and AzulOficial.
        elementos.Add(New Container.DadoPosteriorSuperiorIzquierdo(P, points, pincelBordeCara, AzulOficial)) 'Dado Posterior 
        elementos.Add(New Container.DadoPosteriorSuperiorDerecho(P, points, pincelBordeCara, AzulOficial)) 'Dado Posterior 
        elementos.Add(New Container.DadoPosteriorInferiorIzquierdo(P, points, pincelBordeCara, AzulOficial)) 'Dado Posterior 
        elementos.Add(New Container.DadoPosteriorInferiorDerecho(P, points, pincelBordeCara, AzulOficial)) 'Dado Posterior 
        elementos.Add(New Container.DadoFrontalrSuperiorIzquierdo(P, points, pincelBordeCara, AzulOficial)) 'Dado Frontal 
        elementos.Add(New Container.DadoFrontalSuperiorDerecho(P, points, pincelBordeCara, AzulOficial)) 'Dado Frontal 
        elementos.Add(New Container.DadoFrontalInferiorIzquierdo(P, points, pincelBordeCara, AzulOficial)) 'Dado Frontal 
        elementos.Add(New Container.DadoFrontalInferiorDerecho(P, points, pincelBordeCara, AzulOficial)) 'Dado Frontal 
        ' Posts follow the same rear-before-front, left-before-right order as the corner blocks,
        ' all in AzulOficial with the border pen.
        elementos.Add(New Container.PostePosteriorIzquierdo(P, points, pincelBordeCara, AzulOficial)) 'Poste Posterior Izquierdo
        elementos.Add(New Container.PostePosteriorDerecho(P, points, pincelBordeCara, AzulOficial)) 'Poste Posterior Derecho
        elementos.Add(New Container.PosteFrontalIzquierdo(P, points, pincelBordeCara, AzulOficial)) 'Poste Frontal Izquierdo
        elementos.Add(New Container.PosteFrontalDerecho(P, points, pincelBordeCara, AzulOficial)) 'Poste Frontal Derecho
        ' Beams come in upper/lower pairs for front, left, right and rear. In every pair the upper
        ' beam takes NaranjaOscuro and the lower one AzulOficial, so swapping the brush arguments
        ' here changes which edge of the frame is filled orange.
        elementos.Add(New Container.VigaFrontalSuperior(P, points, pincelBordeCara, NaranjaOscuro)) 'Viga Frontal Superior
        elementos.Add(New Container.VigaFrontalInferior(P, points, pincelBordeCara, AzulOficial)) 'Viga Frontal Inferior
        elementos.Add(New Container.VigaLateralIzquierdaSuperior(P, points, pincelBordeCara, NaranjaOscuro)) 'Viga Lateral Izquierda Superior
        elementos.Add(New Container.VigaLateralIzquierdaInferior(P, points, pincelBordeCara, AzulOficial)) 'Viga Lateral Izquierda Inferior
        elementos.Add(New Container.VigaLateralDerechaSuperior(P, points, pincelBordeCara, NaranjaOscuro)) 'Viga Lateral Derecha Superior
        elementos.Add(New Container.VigaLateralDerechaInferior(P, points, pincelBordeCara, AzulOficial)) 'Viga Lateral Derecha Inferior
        elementos.Add(New Container.VigaPosteriorSuperior(P, points, pincelBordeCara, NaranjaOscuro)) 'Viga Posterior Superior
        elementos.Add(New Container.VigaPosteriorInferior(P, points, pincelBordeCara, AzulOficial)) 'Viga Posterior Inferior
        ' Of the floor parts, only this laminated layer receives a brush: PisoGris, which no other
        ' piece uses. The plywood, plank and treatment layers and the floor support after it get
        ' Nothing for both pen and brush.
        elementos.Add(New Container.PisoLaminado30CM(P, points, pincelBordeCara, PisoGris)) 'Piso Laminado de Madera
        elementos.Add(New Container.PisoPlywood120CM(P, points, Nothing, Nothing)) 'Piso Plywood
        elementos.Add(New Container.PisoPlank35CM(P, points, Nothing, Nothing))
        elementos.Add(New Container.PisoTratamiento15CM(P, points, Nothing, Nothing))
        elementos.Add(New Container.SombreroPiso(P, points, Nothing, Nothing)) 'Soporte Piso
        ' The two door panels take the blue shell brush with the border pen. The frames,
        ' reinforcements and the two bars that follow take neither.
        elementos.Add(New Container.PanelPuertaIzquierdo(P, points, pincelBordeCara, AzulOficial)) 'Panel Puerta Izquierdo
        elementos.Add(New Container.PanelPuertaDerecho(P, points, pincelBordeCara, AzulOficial)) 'Panel Puerta Derecho
        elementos.Add(New Container.MarcoPuertaIzquierdo(P, points, Nothing, Nothing)) 'Marco Puerta Izquierdo
        elementos.Add(New Container.MarcoPuertaDerecho(P, points, Nothing, Nothing)) 'Marco Puerta Derecho
        elementos.Add(New Container.RefuerzoPuertaIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoPuertaDerecho(P, points, Nothing, Nothing))
        elementos.Add(New Container.BarraJL(P, points, Nothing, Nothing))
        elementos.Add(New Container.BarraJR(P, points, Nothing, Nothing))
        ' Eight rear hinges are added, left 1 to 4 then right 1 to 4, all in AzulOficial with the
        ' border pen. The fins, pins and eye-and-pin pieces after them repeat this order in three
        ' further groups of eight, with no pen or brush.
        elementos.Add(New Container.BisagraPosteriorIzquierda1(P, points, pincelBordeCara, AzulOficial)) 'Bisagras Traseras Izquierda 1
        elementos.Add(New Container.BisagraPosteriorIzquierda2(P, points, pincelBordeCara, AzulOficial)) 'Bisagras Traseras Izquierda 2
        elementos.Add(New Container.BisagraPosteriorIzquierda3(P, points, pincelBordeCara, AzulOficial)) 'Bisagras Traseras Izquierda 3
        elementos.Add(New Container.BisagraPosteriorIzquierda4(P, points, pincelBordeCara, AzulOficial)) 'Bisagras Traseras Izquierda 4
        elementos.Add(New Container.BisagraPosteriorDerecha1(P, points, pincelBordeCara, AzulOficial)) 'Bisagras Traseras Derecha 1
        elementos.Add(New Container.BisagraPosteriorDerecha2(P, points, pincelBordeCara, AzulOficial)) 'Bisagras Traseras Derecha 2
        elementos.Add(New Container.BisagraPosteriorDerecha3(P, points, pincelBordeCara, AzulOficial)) 'Bisagras Traseras Derecha 3
        elementos.Add(New Container.BisagraPosteriorDerecha4(P, points, pincelBordeCara, AzulOficial)) 'Bisagras Traseras Derecha 4
        elementos.Add(New Container.AletaBisagraPosteriorIzquierda1(P, points, Nothing, Nothing)) 'Aleta de seguridad para la bisagra posterior 1 Izquierda
        elementos.Add(New Container.AletaBisagraPosteriorIzquierda2(P, points, Nothing, Nothing)) 'Aleta de seguridad para la bisagra posterior 2 Izquierda
        elementos.Add(New Container.AletaBisagraPosteriorIzquierda3(P, points, Nothing, Nothing)) 'Aleta de seguridad para la bisagra posterior 3 Izquierda
        elementos.Add(New Container.AletaBisagraPosteriorIzquierda4(P, points, Nothing, Nothing)) 'Aleta de seguridad para la bisagra posterior 4 Izquierda
        elementos.Add(New Container.AletaBisagraPosteriorDerecha1(P, points, Nothing, Nothing)) 'Aleta de seguridad para la bisagra posterior 1 Derecha
        elementos.Add(New Container.AletaBisagraPosteriorDerecha2(P, points, Nothing, Nothing)) 'Aleta de seguridad para la bisagra posterior 2 Derecha
        elementos.Add(New Container.AletaBisagraPosteriorDerecha3(P, points, Nothing, Nothing)) 'Aleta de seguridad para la bisagra posterior 3 Derecha
        elementos.Add(New Container.AletaBisagraPosteriorDerecha4(P, points, Nothing, Nothing)) 'Aleta de seguridad para la bisagra posterior 4 Derecha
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
        ' CremaHueso is used by this plate alone. The TIR plate, markings, tape, decals, digits,
        ' door lock, sticks and strapping pieces after it pass Nothing for both.
        elementos.Add(New Container.PlacaCSC(P, points, pincelBordeCara, CremaHueso)) 'Placa CSC
        elementos.Add(New Container.PlacaTIR(P, points, Nothing, Nothing))
        elementos.Add(New Container.SiglaDigitoNumero(P, points, Nothing, Nothing))
        elementos.Add(New Container.CintaAdherida(P, points, Nothing, Nothing))
        elementos.Add(New Container.Calcomanias(P, points, Nothing, Nothing))
        elementos.Add(New Container.CalcomaniasIMO(P, points, Nothing, Nothing))
        elementos.Add(New Container.CalcomaniasMT(P, points, Nothing, Nothing))
        elementos.Add(New Container.Digitos(P, points, Nothing, Nothing)) 'Digitos
        elementos.Add(New Container.SeguroPuerta(P, points, Nothing, Nothing)) 'Seguro de Puerta
        elementos.Add(New Container.PalosYPuntillas(P, points, Nothing, Nothing))
        elementos.Add(New Container.ZunchosAdheridos(P, points, Nothing, Nothing))
        ' Upper and lower claw pieces, four each, share the single Plomo brush with the closing
        ' bars, handles and retainer assemblies that come later. Their holders and brackets, added
        ' right after, get no pen or brush.
        elementos.Add(New Container.UñaSuperior1(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.UñaSuperior2(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.UñaSuperior3(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.UñaSuperior4(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.UñaInferior1(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.UñaInferior2(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.UñaInferior3(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.UñaInferior4(P, points, pincelBordeCara, Plomo))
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
        ' Closing bars and handles are numbered 1 to 4, all in Plomo with the border pen. Each
        ' group is followed by its guides or supports with the same numbers, which receive
        ' Nothing.
        elementos.Add(New Container.BarraDeCierre1(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.BarraDeCierre2(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.BarraDeCierre3(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.BarraDeCierre4(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.GuiaBarraDeCierre1(P, points, Nothing, Nothing))
        elementos.Add(New Container.GuiaBarraDeCierre2(P, points, Nothing, Nothing))
        elementos.Add(New Container.GuiaBarraDeCierre3(P, points, Nothing, Nothing))
        elementos.Add(New Container.GuiaBarraDeCierre4(P, points, Nothing, Nothing))
        elementos.Add(New Container.Manija1(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.Manija2(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.Manija3(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.Manija4(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.SoporteManija1(P, points, Nothing, Nothing))
        elementos.Add(New Container.SoporteManija2(P, points, Nothing, Nothing))
        elementos.Add(New Container.SoporteManija3(P, points, Nothing, Nothing))
        elementos.Add(New Container.SoporteManija4(P, points, Nothing, Nothing))
        ' Only two door cord pieces are added, unlike the four-piece groups around them, and
        ' neither gets a pen or brush.
        elementos.Add(New Container.CordelPuerta1(P, points, Nothing, Nothing))
        elementos.Add(New Container.CordelPuerta2(P, points, Nothing, Nothing))
        ' Each retainer assembly takes Plomo with the border pen. The matching bases and
        ' retainers, numbered 1 to 4, pass Nothing.
        elementos.Add(New Container.ConjuntoBaseRetenedor1(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.ConjuntoBaseRetenedor2(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.ConjuntoBaseRetenedor3(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.ConjuntoBaseRetenedor4(P, points, pincelBordeCara, Plomo))
        elementos.Add(New Container.BaseRetenedor1(P, points, Nothing, Nothing))
        elementos.Add(New Container.BaseRetenedor2(P, points, Nothing, Nothing))
        elementos.Add(New Container.BaseRetenedor3(P, points, Nothing, Nothing))
        elementos.Add(New Container.BaseRetenedor4(P, points, Nothing, Nothing))
        elementos.Add(New Container.Retenedor1(P, points, Nothing, Nothing))
        elementos.Add(New Container.Retenedor2(P, points, Nothing, Nothing))
        elementos.Add(New Container.Retenedor3(P, points, Nothing, Nothing))
        elementos.Add(New Container.Retenedor4(P, points, Nothing, Nothing))
        ' This assembly is the only user of the Asfalto brush. The plate, seal and seal end pieces
        ' that follow get neither pen nor brush.
        elementos.Add(New Container.EmpaqueYPlatina(P, points, pincelBordeCara, Asfalto))
        elementos.Add(New Container.PlatinaDeEmpaque(P, points, Nothing, Nothing))
        elementos.Add(New Container.EmpaqueDePuerta(P, points, Nothing, Nothing))
        elementos.Add(New Container.RemateDeEmpaque(P, points, Nothing, Nothing))
        ' Each vent group passes the border pen with Nothing as brush for its plain 15x20 piece,
        ' and Nothing for both on its 50x20 and small 15x20 pieces. Exterior vents come three per
        ' side for each of D and F, and interior vents come two per side for each. That makes
        ' twenty vent pieces, exterior before interior and left before right.
        elementos.Add(New Container.VentiladorExtIzq15x20D(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VentiladorExtIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtIzq15x20PequeñoD(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtIzq15x20F(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VentiladorExtIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtIzq15x20PequeñoF(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtDer15x20D(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VentiladorExtDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtDer15x20PequeñoD(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtDer15x20F(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VentiladorExtDer50x20F(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorExtDer15x20PequeñoF(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorIntIzq15x20D(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VentiladorIntIzq50x20D(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorIntIzq15x20F(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VentiladorIntIzq50x20F(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorIntDer15x20D(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VentiladorIntDer50x20D(P, points, Nothing, Nothing))
        elementos.Add(New Container.VentiladorIntDer15x20F(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VentiladorIntDer50x20F(P, points, Nothing, Nothing))
        ' Each pocket gets the border pen with no brush and is followed at once by its cover,
        ' which gets neither. Right pockets come before left, numbered 1 then 2.
        elementos.Add(New Container.BolsilloDerecho1(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.TapaBolsilloDerecho1(P, points, Nothing, Nothing))
        elementos.Add(New Container.BolsilloDerecho2(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.TapaBolsilloDerecho2(P, points, Nothing, Nothing))
        elementos.Add(New Container.BolsilloIzquierdo1(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.TapaBolsilloIzquierdo1(P, points, Nothing, Nothing))
        elementos.Add(New Container.BolsilloIzquierdo2(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.TapaBolsilloIzquierdo2(P, points, Nothing, Nothing))
        ' PlacaGolpeo is the last piece added with AzulOficial. No later call passes any brush at
        ' all.
        elementos.Add(New Container.PlacaGolpeo(P, points, pincelBordeCara, AzulOficial))
        elementos.Add(New Container.RefuerzoIntVigaPosteriorSuperior(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoIntVigaFrontalSuperior(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoIntVigaFrontalInferior(P, points, Nothing, Nothing))
        ' Interior is added between the front-lower and left-upper internal reinforcements, so its
        ' index falls inside that run. Moving it changes the index of the reinforcements behind
        ' it. It receives no pen or brush.
        elementos.Add(New Container.Interior(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoIntVigaLateralIzquierdaSuperior(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoIntVigaLateralDerechaSuperior(P, points, Nothing, Nothing))
        elementos.Add(New Container.AnillosSujecionCargaPanelIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New Container.AnillosSujecionCargaPanelDerecho(P, points, Nothing, Nothing))
        elementos.Add(New Container.TravesanoPisoPequeno(P, points, Nothing, Nothing))
        ' The tunnel and its beam, plate and reinforcement pieces, like the small floor
        ' crossmember before them, all pass Nothing for pen and brush.
        elementos.Add(New Container.Tunel(P, points, Nothing, Nothing))
        elementos.Add(New Container.LargueroDeTunel(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoPlatina(P, points, Nothing, Nothing))
        elementos.Add(New Container.PlatinaDeTunel(P, points, Nothing, Nothing))
        elementos.Add(New Container.RefuerzoLargueroDeTunel(P, points, Nothing, Nothing))
        ' The two longitudinal beams and the transverse beam take the border pen only, with
        ' Nothing as brush. They are the last pieces to receive any colour object.
        elementos.Add(New Container.VigaLongitudinalDerecha(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VigaLongitudinalIzquierda(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.VigaTransversal(P, points, pincelBordeCara, Nothing))
        elementos.Add(New Container.OjaleteCarpaPanelDerecho(P, points, Nothing, Nothing))
        elementos.Add(New Container.OjaleteCarpaPanelIzquierdo(P, points, Nothing, Nothing))
        elementos.Add(New Container.AlambreLona(P, points, Nothing, Nothing))
        elementos.Add(New Container.PasadorOpenTop(P, points, Nothing, Nothing))
        ' This is the final Add. If no constructor raised an exception, the list has grown by
        ' exactly 191 parts when the sub returns.
        elementos.Add(New Container.CadenaPasadorOpenTop(P, points, Nothing, Nothing))

    End Sub

End Module
