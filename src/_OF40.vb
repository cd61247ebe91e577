Imports Econtainer.Container

''' <summary>
''' Builds the drawable parts of the OF40 model; the only member here is loadElementsOF40.
''' </summary>
Module _OF40

    ''' <summary>
    ''' Appends one element per part of the OF40 model to elementos, in the fixed order of the Add
    ''' calls below.
    ''' </summary>
    Public Sub loadElementsOF40(ByRef elementos As List(Of Container.Elemento), ByVal P() As Container.Point, ByVal points As List(Of Container.Point))

        '****************************  ESTABLECER COLORES ***********************************

        Dim AzulOficial As SolidBrush = New SolidBrush(Color.FromArgb(0, 64, 128))
        ' Light gray outline, ARGB 192,192,192.
        Dim PenGris As New Pen(Color.FromArgb(192, 192, 192))
        ' Gris fills only PisoLaminado30CM.
        Dim Gris As SolidBrush = New SolidBrush(Color.FromArgb(64, 64, 64))
        ' GrisOscuro has the same ARGB values as Gris, 64,64,64, but it is a separate brush
        ' object.
        Dim GrisOscuro As SolidBrush = New SolidBrush(Color.FromArgb(64, 64, 64))
        ' Color.Gray fill for the door hardware groups: uñas superior and inferior 1 to 4, barras
        ' de cierre 1 to 4, manijas 1 to 4 and conjuntos base retenedor 1 to 4.
        Dim GrisPlomo As SolidBrush = New SolidBrush(Color.Gray)
        ' Goldenrod fill, used only for the four placas de refuerzo, posterior and frontal, left
        ' and right.
        Dim Dorado As SolidBrush = New SolidBrush(Color.Goldenrod)
        ' DarkKhaki fill, used only for PlacaCSC.
        Dim Amarillo As SolidBrush = New SolidBrush(Color.DarkKhaki)
        ' PaleGoldenrod fill for the three forro interior panels: frontal, derecho and izquierdo.
        Dim AmarilloPalo As SolidBrush = New SolidBrush(Color.PaleGoldenrod)
        ' GrisVentanas is created from Color.DimGray and fills the four window parts: derecha posterior,
        ' derecha frontal, izquierda posterior and izquierda frontal.
        Dim GrisVentanas As SolidBrush = New SolidBrush(Color.DimGray)

        '************************************************************************************
        ' PANEL FRONTAL *********************
        elementos.Add(New PanelFrontal(P, points, PenGris, AzulOficial))
        ' PANEL IZQUIERDO *********************
        elementos.Add(New PanelIzquierdo(P, points, PenGris, AzulOficial))
        ' PANEL DERECHO *********************
        elementos.Add(New PanelDerecho(P, points, PenGris, AzulOficial))
        ' PANEL SUPERIOR *********************
        elementos.Add(New PanelTecho(P, points, PenGris, AzulOficial))
        'TRAVESAÑO DE PISO *********************
        elementos.Add(New TravesanoPiso(P, points, PenGris, AzulOficial))
        'FORRO INTERIOR PANEL DE MADERA FRONTAL *********************
        elementos.Add(New ForroInteriorPanelMaderaFrontal(P, points, PenGris, AmarilloPalo))
        'FORRO INTERIOR PANEL DE MADERA DERECHO *********************
        elementos.Add(New ForroInteriorPanelMaderaDerecho(P, points, PenGris, AmarilloPalo))
        'VENTANAS *********************
        'VENTANA DERECHA POSTERIOR *********************
        elementos.Add(New VentanaDerechaPosterior(P, points, PenGris, GrisVentanas))
        ' Only the enclosing VentanaDerechaPosterior above gets PenGris and GrisVentanas.
        elementos.Add(New MarcoVentanaDerechaPosterior(P, points, Nothing, Nothing))
        ' The glass follows its frame and, like it, gets neither pen nor brush from this routine.
        elementos.Add(New VidrioVentanaDerechaPosterior(P, points, Nothing, Nothing))
        'VENTANA DERECHA FRONTAL *********************
        elementos.Add(New VentanaDerechaFrontal(P, points, PenGris, GrisVentanas))
        ' Same pattern as the rear right window: the window part above carries PenGris and GrisVentanas.
        elementos.Add(New MarcoVentanaDerechaFrontal(P, points, Nothing, Nothing))
        ' Glass for the front right window, added right after its frame with no pen or brush.
        elementos.Add(New VidrioVentanaDerechaFrontal(P, points, Nothing, Nothing))
        'FORRO INTERIOR PANEL DE MADERA IZQUIERDO *********************
        elementos.Add(New ForroInteriorPanelMaderaIzquierdo(P, points, PenGris, AmarilloPalo))
        'VENTANA IZQUIERDA POSTERIOR *********************
        elementos.Add(New VentanaIzquierdaPosterior(P, points, PenGris, GrisVentanas))
        ' The left side repeats the right-side pattern: VentanaIzquierdaPosterior carries PenGris
        ' and GrisVentanas.
        elementos.Add(New MarcoVentanaIzquierdaPosterior(P, points, Nothing, Nothing))
        ' Glass for the rear left window, added after its frame with neither pen nor brush.
        elementos.Add(New VidrioVentanaIzquierdaPosterior(P, points, Nothing, Nothing))
        'VENTANA IZQUIERDA FRONTAL *********************
        elementos.Add(New VentanaIzquierdaFrontal(P, points, PenGris, GrisVentanas))
        ' The front left window keeps the same order as the other three: window, then frame, then
        ' glass.
        elementos.Add(New MarcoVentanaIzquierdaFrontal(P, points, Nothing, Nothing))
        ' Last of the four window groups; Lampara follows directly and also gets Nothing for both
        ' pen and brush.
        elementos.Add(New VidrioVentanaIzquierdaFrontal(P, points, Nothing, Nothing))
        'LAMPARA
        elementos.Add(New Lampara(P, points, Nothing, Nothing))
        ' DADOS ****************************************************
        'DADOS POSTERIORES SUPERIOR IZQUIERDO *********************
        elementos.Add(New DadoPosteriorSuperiorIzquierdo(P, points, PenGris, AzulOficial))
        'DADOS POSTERIORES SUPERIOR DERECHO *********************
        elementos.Add(New DadoPosteriorSuperiorDerecho(P, points, PenGris, AzulOficial))
        'DADOS POSTERIORES INFERIOR IZQUIERDO *********************
        elementos.Add(New DadoPosteriorInferiorIzquierdo(P, points, PenGris, AzulOficial))
        'DADOS POSTERIORES INFERIOR DERECHO *********************
        elementos.Add(New DadoPosteriorInferiorDerecho(P, points, PenGris, AzulOficial))
        'DADOS FRONTALES SUPERIOR IZQUIERDO *********************
        elementos.Add(New DadoFrontalrSuperiorIzquierdo(P, points, PenGris, AzulOficial))
        'DADOS FRONTALES SUPERIOR DERECHO  *********************
        elementos.Add(New DadoFrontalSuperiorDerecho(P, points, PenGris, AzulOficial))
        'DADOS FRONTALES INFERIOR IZQUIERDO *********************
        elementos.Add(New DadoFrontalInferiorIzquierdo(P, points, PenGris, AzulOficial))
        'DADOS FRONTALES INFERIOR DERECHO *********************
        elementos.Add(New DadoFrontalInferiorDerecho(P, points, PenGris, AzulOficial))
        ' POSTES DE ESQUINA POSTERIORES *******************************************
        'POSTES DE ESQUINA POSTERIOR IZQUIERDO *********************
        elementos.Add(New PostePosteriorIzquierdo(P, points, PenGris, AzulOficial))
        'POSTES DE ESQUINA POSTERIOR DERECHO *********************
        elementos.Add(New PostePosteriorDerecho(P, points, PenGris, AzulOficial))
        ' POSTES DE ESQUINA FRONTALES *******************************************
        'POSTES DE ESQUINA FRONTAL IZQUIERDO *********************
        elementos.Add(New PosteFrontalIzquierdo(P, points, PenGris, AzulOficial))
        'POSTES DE ESQUINA FRONTAL DERECHO *********************
        elementos.Add(New PosteFrontalDerecho(P, points, PenGris, AzulOficial))
        'VIGAS *****************************************************************
        'VIGA FRONTAL SUPERIOR *********************
        elementos.Add(New VigaFrontalSuperior(P, points, PenGris, AzulOficial))
        'VIGA FRONTAL INFERIOR *********************
        elementos.Add(New VigaFrontalInferior(P, points, PenGris, AzulOficial))
        'VIGA LATERAL IZQUIERDA SUPERIOR *********************
        elementos.Add(New VigaLateralIzquierdaSuperior(P, points, PenGris, AzulOficial))
        'VIGA LATERAL IZQUIERDA INFERIOR *********************
        elementos.Add(New VigaLateralIzquierdaInferior(P, points, PenGris, AzulOficial))
        'VIGA LATERAL DERECHA SUPERIOR *********************
        elementos.Add(New VigaLateralDerechaSuperior(P, points, PenGris, AzulOficial))
        'VIGA LATERAL DERECHA INFERIOR *********************
        elementos.Add(New VigaLateralDerechaInferior(P, points, PenGris, AzulOficial))
        'VIGA POSTERIOR SUPERIOR *********************
        elementos.Add(New VigaPosteriorSuperior(P, points, PenGris, AzulOficial))
        'VIGA POSTERIOR INFERIOR *********************
        elementos.Add(New VigaPosteriorInferior(P, points, PenGris, AzulOficial))
        'PLATINA DE EXTENSION POSTERIOR *********************
        elementos.Add(New PlatinaExtensionPosterior(P, points, Nothing, Nothing))
        'PLATINA DE EXTENSION FRONTAL *********************
        elementos.Add(New PlatinaExtensionFrontal(P, points, Nothing, Nothing))
        'PLACA REFUERZO POSTERIOR IZQUIERDA *********************
        elementos.Add(New PlacaRefuerzoPosteriorIzquierda(P, points, PenGris, Dorado))
        'PLACA REFUERZO POSTERIOR DERECHA *********************
        elementos.Add(New PlacaRefuerzoPosteriorDerecha(P, points, PenGris, Dorado))
        'PLACA REFUERZO FRONTAL IZQUIERDA *********************
        elementos.Add(New PlacaRefuerzoFrontalIzquierda(P, points, PenGris, Dorado))
        'PLACA REFUERZO FRONTAL DERECHA *********************
        elementos.Add(New PlacaRefuerzoFrontalDerecha(P, points, PenGris, Dorado))
        'PISO LAMINADO DE 3.0 CM  *********************
        elementos.Add(New PisoLaminado30CM(P, points, PenGris, Gris))
        'PISO PLYWOOD DE 12 CM   *********************
        elementos.Add(New PisoPlywood120CM(P, points, Nothing, Nothing))
        'PISO PLANK DE 3.5 CM   *********************
        elementos.Add(New PisoPlank35CM(P, points, Nothing, Nothing))
        'PISO TRATAMIENTO DE 1.5 CM   *********************
        elementos.Add(New PisoTratamiento15CM(P, points, Nothing, Nothing))
        'SOMBREROS DE PISO   *********************
        elementos.Add(New SombreroPiso(P, points, Nothing, Nothing))
        ' PUERTAS IZQUIERDO Y DERECHO *****************************************
        'PANEL PUERTA IZQUIERDO *********************
        elementos.Add(New PanelPuertaIzquierdo(P, points, PenGris, AzulOficial))
        'PANEL PUERTA DERECHO *********************
        elementos.Add(New PanelPuertaDerecho(P, points, PenGris, AzulOficial))
        'MARCO PUERTA IZQUIERDO *********************
        elementos.Add(New MarcoPuertaIzquierdo(P, points, Nothing, Nothing))
        'MARCO PUERTA DERECHO *********************
        elementos.Add(New MarcoPuertaDerecho(P, points, Nothing, Nothing))
        ' REFUERZO PUERTA IZQUIERDO *****************************************
        elementos.Add(New RefuerzoPuertaIzquierdo(P, points, Nothing, Nothing))
        'REFUERZO PUERTA DERECHO *********************
        elementos.Add(New RefuerzoPuertaDerecho(P, points, Nothing, Nothing))
        'BARRA JL *********************
        elementos.Add(New BarraJL(P, points, Nothing, Nothing))
        'BARRA JR *********************
        elementos.Add(New BarraJR(P, points, Nothing, Nothing))
        ' BISAGRAS IZQUIERDAS *****************************************
        'BISAGRA POSTERIOR IZQUIERDA 1 *********************
        elementos.Add(New BisagraPosteriorIzquierda1(P, points, PenGris, AzulOficial))
        'BISAGRA POSTERIOR IZQUIERDA 2 *********************
        elementos.Add(New BisagraPosteriorIzquierda2(P, points, PenGris, AzulOficial))
        'BISAGRA POSTERIOR IZQUIERDA 3 *********************
        elementos.Add(New BisagraPosteriorIzquierda3(P, points, PenGris, AzulOficial))
        'BISAGRA POSTERIOR IZQUIERDA 4 *********************
        elementos.Add(New BisagraPosteriorIzquierda4(P, points, PenGris, AzulOficial))
        ' BISAGRAS DERECHAS *****************************************
        'BISAGRA POSTERIOR DERECHA 1 *********************
        elementos.Add(New BisagraPosteriorDerecha1(P, points, PenGris, AzulOficial))
        'BISAGRA POSTERIOR DERECHA 2 *********************
        elementos.Add(New BisagraPosteriorDerecha2(P, points, PenGris, AzulOficial))
        'BISAGRA POSTERIOR DERECHA 3 *********************
        elementos.Add(New BisagraPosteriorDerecha3(P, points, PenGris, AzulOficial))
        'BISAGRA POSTERIOR DERECHA 4 *********************
        elementos.Add(New BisagraPosteriorDerecha4(P, points, PenGris, AzulOficial))
        ' ALETAS DE BISAGRA IZQUIERDAS *****************************************
        'ALETAS DE BISAGRA POSTERIOR IZQUIERDA 1 *********************
        elementos.Add(New AletaBisagraPosteriorIzquierda1(P, points, Nothing, Nothing))
        'ALETAS DE BISAGRA POSTERIOR IZQUIERDA 2 *********************
        elementos.Add(New AletaBisagraPosteriorIzquierda2(P, points, Nothing, Nothing))
        'ALETAS DE BISAGRA POSTERIOR IZQUIERDA 3 *********************
        elementos.Add(New AletaBisagraPosteriorIzquierda3(P, points, Nothing, Nothing))
        'ALETAS DE BISAGRA POSTERIOR IZQUIERDA 4 *********************
        elementos.Add(New AletaBisagraPosteriorIzquierda4(P, points, Nothing, Nothing))
        ' ALETAS DE BISAGRA DERECHAS *****************************************
        'ALETAS DE BISAGRA POSTERIOR DERECHA 1 *********************
        elementos.Add(New AletaBisagraPosteriorDerecha1(P, points, Nothing, Nothing))
        'ALETAS DE BISAGRA POSTERIOR DERECHA 2 *********************
        elementos.Add(New AletaBisagraPosteriorDerecha2(P, points, Nothing, Nothing))
        'ALETAS DE BISAGRA POSTERIOR DERECHA 3 *********************
        elementos.Add(New AletaBisagraPosteriorDerecha3(P, points, Nothing, Nothing))
        'ALETAS DE BISAGRA POSTERIOR DERECHA 4 *********************
        elementos.Add(New AletaBisagraPosteriorDerecha4(P, points, Nothing, Nothing))
        'PIN DE BISAGRA IZQUIERDA *****************************************
        'PIN DE BISAGRA POSTERIOR IZQUIERDA 1 *********************
        elementos.Add(New PinBisagraPosteriorIzquierda1(P, points, Nothing, Nothing))
        'PIN DE BISAGRA POSTERIOR IZQUIERDA 2 *********************
        elementos.Add(New PinBisagraPosteriorIzquierda2(P, points, Nothing, Nothing))
        'PIN DE BISAGRA POSTERIOR IZQUIERDA 3 *********************
        elementos.Add(New PinBisagraPosteriorIzquierda3(P, points, Nothing, Nothing))
        'PIN DE BISAGRA POSTERIOR IZQUIERDA 4 *********************
        elementos.Add(New PinBisagraPosteriorIzquierda4(P, points, Nothing, Nothing))
        'PIN DE BISAGRA DERECHA *****************************************
        'PIN DE BISAGRA POSTERIOR DERECHA 1 *********************
        elementos.Add(New PinBisagraPosteriorDerecha1(P, points, Nothing, Nothing))
        'PIN DE BISAGRA POSTERIOR DERECHA 2 *********************
        elementos.Add(New PinBisagraPosteriorDerecha2(P, points, Nothing, Nothing))
        'PIN DE BISAGRA POSTERIOR DERECHA 3 *********************
        elementos.Add(New PinBisagraPosteriorDerecha3(P, points, Nothing, Nothing))
        'PIN DE BISAGRA POSTERIOR DERECHA 4 *********************
        elementos.Add(New PinBisagraPosteriorDerecha4(P, points, Nothing, Nothing))
        ' OJOS Y PINES DE BISAGRAS IZQUIERDA *****************************************
        'OJOS Y PINES DE BISAGRA POSTERIOR IZQUIERDA 1 *********************
        elementos.Add(New OjosYPinBisagraPosteriorIzquierda1(P, points, Nothing, Nothing))
        'OJOS Y PINES DE BISAGRA POSTERIOR IZQUIERDA 2 *********************
        elementos.Add(New OjosYPinBisagraPosteriorIzquierda2(P, points, Nothing, Nothing))
        'OJOS Y PINES DE BISAGRA POSTERIOR IZQUIERDA 3 *********************
        elementos.Add(New OjosYPinBisagraPosteriorIzquierda3(P, points, Nothing, Nothing))
        'OJOS Y PINES DE BISAGRA POSTERIOR IZQUIERDA 4 *********************
        elementos.Add(New OjosYPinBisagraPosteriorIzquierda4(P, points, Nothing, Nothing))
        ' OJOS Y PINES DE BISAGRA DERECHA *****************************************
        'OJOS Y PINES DE BISAGRA POSTERIOR DERECHA 1 *********************
        elementos.Add(New OjosYPinBisagraPosteriorDerecha1(P, points, Nothing, Nothing))
        'OJOS Y PINES DE BISAGRA POSTERIOR DERECHA 2 *********************
        elementos.Add(New OjosYPinBisagraPosteriorDerecha2(P, points, Nothing, Nothing))
        'OJOS Y PINES DE BISAGRA POSTERIOR DERECHA 3 *********************
        elementos.Add(New OjosYPinBisagraPosteriorDerecha3(P, points, Nothing, Nothing))
        'OJOS Y PINES DE BISAGRA POSTERIOR DERECHA 4 *********************
        elementos.Add(New OjosYPinBisagraPosteriorDerecha4(P, points, Nothing, Nothing))
        ' OTRAS**************************************************************************
        'PLACA CSC *********************
        elementos.Add(New PlacaCSC(P, points, PenGris, Amarillo))
        'PLACA TIR *********************
        elementos.Add(New PlacaTIR(P, points, Nothing, Nothing))
        'SIGLA DE DIGITO NÚMERO***************
        elementos.Add(New SiglaDigitoNumero(P, points, Nothing, Nothing))
        'CINTA ADHERIDA *********************
        elementos.Add(New CintaAdherida(P, points, Nothing, Nothing))
        'CALCOMANIAS ALEATORIAS *********************
        elementos.Add(New Calcomanias(P, points, Nothing, Nothing))
        'CALCOMANIAS IMO *********************
        elementos.Add(New CalcomaniasIMO(P, points, Nothing, Nothing))
        'CALCOMANIAS DE MT **********************
        elementos.Add(New CalcomaniasMT(P, points, Nothing, Nothing))
        'DIGITOS **********************
        elementos.Add(New Digitos(P, points, Nothing, Nothing))
        'SEGURO DE PUERTA **********************
        elementos.Add(New SeguroPuerta(P, points, Nothing, Nothing))
        'PALOS DE MADERA Y PUNTILLAS **********************
        elementos.Add(New PalosYPuntillas(P, points, Nothing, Nothing))
        'ZUNCHOS ADHERIDOS **********************
        elementos.Add(New ZunchosAdheridos(P, points, Nothing, Nothing))
        'UÑA SUPERIOR 1 **********************
        elementos.Add(New UñaSuperior1(P, points, PenGris, GrisPlomo))
        'UÑA SUPERIOR 2 **********************
        elementos.Add(New UñaSuperior2(P, points, PenGris, GrisPlomo))
        'UÑA SUPERIOR 3 **********************
        elementos.Add(New UñaSuperior3(P, points, PenGris, GrisPlomo))
        'UÑA SUPERIOR 4 **********************
        elementos.Add(New UñaSuperior4(P, points, PenGris, GrisPlomo))
        'UÑA INFERIOR 1 **********************
        elementos.Add(New UñaInferior1(P, points, PenGris, GrisPlomo))
        'UÑA INFERIOR 2 **********************
        elementos.Add(New UñaInferior2(P, points, PenGris, GrisPlomo))
        'UÑA INFERIOR 3 **********************
        elementos.Add(New UñaInferior3(P, points, PenGris, GrisPlomo))
        'UÑA INFERIOR 4 **********************
        elementos.Add(New UñaInferior4(P, points, PenGris, GrisPlomo))
        'SOSTEN UÑA SUPERIOR 1 **********************
        elementos.Add(New SostenUñaSuperior1(P, points, Nothing, Nothing))
        'SOSTEN UÑA SUPERIOR 2 **********************
        elementos.Add(New SostenUñaSuperior2(P, points, Nothing, Nothing))
        'SOSTEN UÑA SUPERIOR 3 **********************
        elementos.Add(New SostenUñaSuperior3(P, points, Nothing, Nothing))
        'SOSTEN UÑA SUPERIOR 4 **********************
        elementos.Add(New SostenUñaSuperior4(P, points, Nothing, Nothing))
        'SOSTEN UÑA INFERIOR 1 **********************
        elementos.Add(New SostenUñaInferior1(P, points, Nothing, Nothing))
        'SOSTEN UÑA INFERIOR 2 **********************
        elementos.Add(New SostenUñaInferior2(P, points, Nothing, Nothing))
        'SOSTEN UÑA INFERIOR 3 **********************
        elementos.Add(New SostenUñaInferior3(P, points, Nothing, Nothing))
        'SOSTEN UÑA INFERIOR 4 **********************
        elementos.Add(New SostenUñaInferior4(P, points, Nothing, Nothing))
        'MENSULAS SUPERIOR 1 **********************
        elementos.Add(New MensulaSuperior1(P, points, Nothing, Nothing))
        'MENSULAS SUPERIOR 2 **********************
        elementos.Add(New MensulaSuperior2(P, points, Nothing, Nothing))
        'MENSULAS SUPERIOR 3 **********************
        elementos.Add(New MensulaSuperior3(P, points, Nothing, Nothing))
        'MENSULA SUPERIOR 4 **********************
        elementos.Add(New MensulaSuperior4(P, points, Nothing, Nothing))
        'MENSULA INFERIOR 1 **********************
        elementos.Add(New MensulaInferior1(P, points, Nothing, Nothing))
        'MENSULA INFERIOR 2 **********************
        elementos.Add(New MensulaInferior2(P, points, Nothing, Nothing))
        'MENSULA INFERIOR 3 **********************
        elementos.Add(New MensulaInferior3(P, points, Nothing, Nothing))
        'MENSULA INFERIOR 4 **********************
        elementos.Add(New MensulaInferior4(P, points, Nothing, Nothing))
        'BARRA DE CIERRE1 **********************
        elementos.Add(New BarraDeCierre1(P, points, PenGris, GrisPlomo))
        'BARRA DE CIERRE2 **********************
        elementos.Add(New BarraDeCierre2(P, points, PenGris, GrisPlomo))
        'BARRA DE CIERRE3 **********************
        elementos.Add(New BarraDeCierre3(P, points, PenGris, GrisPlomo))
        'BARRA DE CIERRE4 **********************
        elementos.Add(New BarraDeCierre4(P, points, PenGris, GrisPlomo))
        'GUIA BARRA DE CIERRE 1 **********************
        elementos.Add(New GuiaBarraDeCierre1(P, points, Nothing, Nothing))
        'GUIA BARRA DE CIERRE 2 **********************
        elementos.Add(New GuiaBarraDeCierre2(P, points, Nothing, Nothing))
        'GUIA BARRA DE CIERRE 3 **********************
        elementos.Add(New GuiaBarraDeCierre3(P, points, Nothing, Nothing))
        'GUIA BARRA DE CIERRE 4 **********************
        elementos.Add(New GuiaBarraDeCierre4(P, points, Nothing, Nothing))
        'MANIJA 1 **********************
        elementos.Add(New Manija1(P, points, PenGris, GrisPlomo))
        'MANIJA 2 **********************
        elementos.Add(New Manija2(P, points, PenGris, GrisPlomo))
        'MANIJA 3 **********************
        elementos.Add(New Manija3(P, points, PenGris, GrisPlomo))
        'MANIJA 4 **********************
        elementos.Add(New Manija4(P, points, PenGris, GrisPlomo))
        'SOPORTE MANIJA 1 **********************
        elementos.Add(New SoporteManija1(P, points, Nothing, Nothing))
        'SOPORTE MANIJA 2 **********************
        elementos.Add(New SoporteManija2(P, points, Nothing, Nothing))
        'SOPORTE MANIJA 3 **********************
        elementos.Add(New SoporteManija3(P, points, Nothing, Nothing))
        'SOPORTE MANIJA 4 **********************
        elementos.Add(New SoporteManija4(P, points, Nothing, Nothing))
        'CORDEL PUERTA 1 **********************
        elementos.Add(New CordelPuerta1(P, points, Nothing, Nothing))
        'CORDEL PUERTA 2 **********************
        elementos.Add(New CordelPuerta2(P, points, Nothing, Nothing))
        'CONJUNTO BASE RETENEDOR 1 **********************
        elementos.Add(New ConjuntoBaseRetenedor1(P, points, PenGris, GrisPlomo))
        'CONJUNTO BASE RETENEDOR 2 **********************
        elementos.Add(New ConjuntoBaseRetenedor2(P, points, PenGris, GrisPlomo))
        'CONJUNTO BASE RETENEDOR 3 **********************
        elementos.Add(New ConjuntoBaseRetenedor3(P, points, PenGris, GrisPlomo))
        'CONJUNTO BASE RETENEDOR 4 **********************
        elementos.Add(New ConjuntoBaseRetenedor4(P, points, PenGris, GrisPlomo))
        'BASE RETENEDOR 1 **********************
        elementos.Add(New BaseRetenedor1(P, points, Nothing, Nothing))
        'BASE RETENEDOR 2 **********************
        elementos.Add(New BaseRetenedor2(P, points, Nothing, Nothing))
        'BASE RETENEDOR 3 **********************
        elementos.Add(New BaseRetenedor3(P, points, Nothing, Nothing))
        'BASE RETENEDOR 4 **********************
        elementos.Add(New BaseRetenedor4(P, points, Nothing, Nothing))
        'RETENEDOR 1 **********************
        elementos.Add(New Retenedor1(P, points, Nothing, Nothing))
        'RETENEDOR 2 **********************
        elementos.Add(New Retenedor2(P, points, Nothing, Nothing))
        'RETENEDOR 3 **********************
        elementos.Add(New Retenedor3(P, points, Nothing, Nothing))
        'RETENEDOR 4 **********************
        elementos.Add(New Retenedor4(P, points, Nothing, Nothing))
        'EMPAQUE Y PLATINA **********************
        elementos.Add(New EmpaqueYPlatina(P, points, PenGris, GrisOscuro))
        'PLATINA DE EMPAQUE **********************
        elementos.Add(New PlatinaDeEmpaque(P, points, Nothing, Nothing))
        'EMPAQUE DE PUERTA **********************
        elementos.Add(New EmpaqueDePuerta(P, points, Nothing, Nothing))
        'REMATE DE EMPAQUE **********************
        elementos.Add(New RemateDeEmpaque(P, points, Nothing, Nothing))
        'VENTILADOR EXTERIOR IZQUIERDO 15x20 **********************
        elementos.Add(New VentiladorExtIzq15x20D(P, points, PenGris, Nothing))
        'VENTILADOR EXTERIOR IZQUIERDO 50x20 **********************
        elementos.Add(New VentiladorExtIzq50x20D(P, points, Nothing, Nothing))
        'VENTILADOR EXTERIOR IZQUIERDO 15x20 pequeño **********************
        elementos.Add(New VentiladorExtIzq15x20PequeñoD(P, points, Nothing, Nothing))
        'VENTILADOR EXTERIOR IZQUIERDO 15x20 **********************
        elementos.Add(New VentiladorExtIzq15x20F(P, points, PenGris, Nothing))
        'VENTILADOR EXTERIOR IZQUIERDO 50x20 **********************
        elementos.Add(New VentiladorExtIzq50x20F(P, points, Nothing, Nothing))
        'VENTILADOR EXTERIOR IZQUIERDO 15x20 pequeño **********************
        elementos.Add(New VentiladorExtIzq15x20PequeñoF(P, points, Nothing, Nothing))
        'VENTILADOR EXTERIOR DERECHO 15x20 **********************
        elementos.Add(New VentiladorExtDer15x20D(P, points, PenGris, Nothing))
        'VENTILADOR EXTERIOR DERECHO 50x20 **********************
        elementos.Add(New VentiladorExtDer50x20D(P, points, Nothing, Nothing))
        'VENTILADOR EXTERIOR DERECHO 15x20 pequeño **********************
        elementos.Add(New VentiladorExtDer15x20PequeñoD(P, points, Nothing, Nothing))
        'VENTILADOR EXTERIOR DERECHO 15x20 **********************
        elementos.Add(New VentiladorExtDer15x20F(P, points, PenGris, Nothing))
        'VENTILADOR EXTERIOR DERECHO 50x20 **********************
        elementos.Add(New VentiladorExtDer50x20F(P, points, Nothing, Nothing))
        'VENTILADOR EXTERIOR DERECHO 15x20 pequeño **********************
        elementos.Add(New VentiladorExtDer15x20PequeñoF(P, points, Nothing, Nothing))
        'VENTILADOR INTERIOR IZQUIERDO 15x20 **********************
        elementos.Add(New VentiladorIntIzq15x20D(P, points, PenGris, Nothing))
        'VENTILADOR INTERIOR IZQUIERDO 50x20 **********************
        elementos.Add(New VentiladorIntIzq50x20D(P, points, Nothing, Nothing))
        'VENTILADOR INTERIOR IZQUIERDO 15x20 **********************
        elementos.Add(New VentiladorIntIzq15x20F(P, points, PenGris, Nothing))
        'VENTILADOR INTERIOR IZQUIERDO 50x20 **********************
        elementos.Add(New VentiladorIntIzq50x20F(P, points, Nothing, Nothing))
        'VENTILADOR INTERIOR DERECHO 15x20 **********************
        elementos.Add(New VentiladorIntDer15x20D(P, points, PenGris, Nothing))
        'VENTILADOR INTERIOR DERECHO 50x20 **********************
        elementos.Add(New VentiladorIntDer50x20D(P, points, Nothing, Nothing))
        'VENTILADOR INTERIOR DERECHO 15x20 **********************
        elementos.Add(New VentiladorIntDer15x20F(P, points, PenGris, Nothing))
        'VENTILADOR INTERIOR DERECHO 50x20 **********************
        elementos.Add(New VentiladorIntDer50x20F(P, points, Nothing, Nothing))
        'BOLSILLO DERECHO 1 **********************
        elementos.Add(New BolsilloDerecho1(P, points, PenGris, Nothing))
        'TAPA BOLSILLO DERECHO 1 **********************
        elementos.Add(New TapaBolsilloDerecho1(P, points, Nothing, Nothing))
        'BOLSILLO DERECHO 2 **********************
        elementos.Add(New BolsilloDerecho2(P, points, PenGris, Nothing))
        'TAPA BOLSILLO DERECHO 2 **********************
        elementos.Add(New TapaBolsilloDerecho2(P, points, Nothing, Nothing))
        'BOLSILLO IZQUIERDO 1 **********************
        elementos.Add(New BolsilloIzquierdo1(P, points, PenGris, Nothing))
        'TAPA BOLSILLO IZQUIERDO 1 **********************
        elementos.Add(New TapaBolsilloIzquierdo1(P, points, Nothing, Nothing))
        'BOLSILLO IZQUIERDO 2 **********************
        elementos.Add(New BolsilloIzquierdo2(P, points, PenGris, Nothing))
        'TAPA BOLSILLO IZQUIERDO 2 **********************
        elementos.Add(New TapaBolsilloIzquierdo2(P, points, Nothing, Nothing))
        'PLACA DE GOLPEO **********************
        elementos.Add(New PlacaGolpeo(P, points, PenGris, AzulOficial))
        'REFUERZO INT VIGA POSTERIOR SUPERIOR **********************
        elementos.Add(New RefuerzoIntVigaPosteriorSuperior(P, points, Nothing, Nothing))
        'REFUERZO INT VIGA FRONTAL SUPERIOR **********************
        elementos.Add(New RefuerzoIntVigaFrontalSuperior(P, points, Nothing, Nothing))
        'REFUERZO INT VIGA FRONTAL INFERIOR **********************
        elementos.Add(New RefuerzoIntVigaFrontalInferior(P, points, Nothing, Nothing))
        'INTERIOR **********************
        elementos.Add(New Interior(P, points, Nothing, Nothing))
        'REFUERZO INT VIGA LATERAL IZQUIERDA SUPERIOR **********************
        elementos.Add(New RefuerzoIntVigaLateralIzquierdaSuperior(P, points, Nothing, Nothing))
        'REFUERZO INT VIGA LATERAL DERECHA SUPERIOR **********************
        elementos.Add(New RefuerzoIntVigaLateralDerechaSuperior(P, points, Nothing, Nothing))
        'ANILLOS SUJECION DE CARGA PANEL IZQUIERDO **********************
        elementos.Add(New AnillosSujecionCargaPanelIzquierdo(P, points, Nothing, Nothing))
        'ANILLOS SUJECION DE CARGA PANEL DERECHO **********************
        elementos.Add(New AnillosSujecionCargaPanelDerecho(P, points, Nothing, Nothing))
        'TRAVESAÑO DE PISO PEQUEÑO **********************
        elementos.Add(New TravesanoPisoPequeno(P, points, Nothing, Nothing))
        'TUNEL **********************
        elementos.Add(New Tunel(P, points, Nothing, Nothing))
        'LARGUERO DE TUNEL **********************
        elementos.Add(New LargueroDeTunel(P, points, Nothing, Nothing))
        'REFUERZO PLATINA **********************
        elementos.Add(New RefuerzoPlatina(P, points, Nothing, Nothing))
        'PLATINA DE TUNEL **********************
        elementos.Add(New PlatinaDeTunel(P, points, Nothing, Nothing))
        'REFUERZO LARGUERO DE TUNEL **********************
        elementos.Add(New RefuerzoLargueroDeTunel(P, points, Nothing, Nothing))
        'VIGA LONGITUDINAL DERECHA **********************
        elementos.Add(New VigaLongitudinalDerecha(P, points, PenGris, Nothing))
        'VIGA LONGITUDINAL IZQUIERDA **********************
        elementos.Add(New VigaLongitudinalIzquierda(P, points, PenGris, Nothing))
        'VIGA TRANSVERSAL **********************
        elementos.Add(New VigaTransversal(P, points, PenGris, Nothing))
    End Sub

End Module
