' Fills a caller-supplied list of Elemento objects with container parts. It uses the same sequence
' and colors as loadElementsFR20 in _FR20, then appends a small floor crossmember, a drive-shaft
' tunnel group and three more beams. All parts share the P array and points list passed in. The
' metallic brush, floor brush and line pen are created once per call and handed to most
' constructors. TravesanoPisoPequeno and three floor layers get Nothing instead.
Imports Econtainer.Container
Module _FR40

    ''' <summary>
    ''' The list is not cleared, so parts are appended after existing entries, and repeating the
    ''' call duplicates the whole set. P and points are passed as the same objects to every
    ''' constructor.
    ''' </summary>
    Sub loadElementsFR40(ByRef elementos As System.Collections.Generic.List(Of Elemento), _
                         ByRef P() As Point, ByRef points As System.Collections.Generic.List(Of Point))
        ' Shared metallic brush, RGB (0, 64, 128), for every part except the floor layers and
        ' TravesanoPisoPequeno.
        Dim color_1_metalico As New SolidBrush(Color.FromArgb(0, 64, 128))
        Dim color_2_piso As SolidBrush
        ' Shared line pen, RGB (192, 192, 192). The parts that get Nothing for their brush get
        ' Nothing for their pen too.
        Dim color_3_linea As New Pen(Color.FromArgb(192, 192, 192))

        ' Colores Elemento Piso
        color_2_piso = New SolidBrush(Color.FromArgb(64, 64, 64))

        ' Elemementos del Container
        elementos.Add(New PanelFrontal(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New TravesanoPiso(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New DadoPosteriorSuperiorIzquierdo(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New DadoPosteriorSuperiorDerecho(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New DadoPosteriorInferiorIzquierdo(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New DadoPosteriorInferiorDerecho(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New DadoFrontalrSuperiorIzquierdo(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New DadoFrontalSuperiorDerecho(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New DadoFrontalInferiorIzquierdo(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New DadoFrontalInferiorDerecho(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New PostePosteriorIzquierdo(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New PostePosteriorDerecho(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New PosteFrontalIzquierdo(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New PosteFrontalDerecho(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New VigaFrontalSuperior(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New VigaFrontalInferior(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New VigaLateralIzquierdaInferior(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New VigaLateralDerechaInferior(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New VigaPosteriorSuperior(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New VigaPosteriorInferior(P, points, color_3_linea, color_1_metalico))

        ' Only this floor layer uses the floor brush, RGB (64, 64, 64). The next three layers
        ' receive Nothing for both pen and brush.
        elementos.Add(New PisoLaminado30CM(P, points, color_3_linea, color_2_piso))
        elementos.Add(New PisoPlywood120CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoPlank35CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoTratamiento15CM(P, points, Nothing, Nothing))

        ' Up to the last pocket lid, the sequence matches loadElementsFR20 line for line. So the
        ' parts common to both routines sit at the same indices in either list.
        elementos.Add(New PanelPosterior(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New PlacaCSC(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New PlacaTIR(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New SiglaDigitoNumero(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New CintaAdherida(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New Calcomanias(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New CalcomaniasIMO(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New CalcomaniasMT(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New Digitos(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New PalosYPuntillas(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New ZunchosAdheridos(P, points, color_3_linea, color_1_metalico))

        ' Bolsillos
        elementos.Add(New BolsilloDerecho1(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New TapaBolsilloDerecho1(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New BolsilloDerecho2(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New TapaBolsilloDerecho2(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New BolsilloIzquierdo1(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New TapaBolsilloIzquierdo1(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New BolsilloIzquierdo2(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New TapaBolsilloIzquierdo2(P, points, color_3_linea, color_1_metalico))

        ' This is the first part not in loadElementsFR20. It receives no pen or brush from here,
        ' like the three floor layers. Adding the extra parts only after the pockets keeps the
        ' shared prefix of the list unchanged.
        elementos.Add(New TravesanoPisoPequeno(P, points, Nothing, Nothing))

        'Transmisión Árbol de transmisión
        elementos.Add(New Tunel(P, points, color_3_linea, color_1_metalico))

        ' Tunnel parts follow Tunel in this order. Reordering them changes their relative
        ' positions in the list.
        elementos.Add(New LargueroDeTunel(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New RefuerzoPlatina(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New PlatinaDeTunel(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New RefuerzoLargueroDeTunel(P, points, color_3_linea, color_1_metalico))

        ' These three beams are added last. VigaTransversal is the final entry once the routine
        ' returns.
        elementos.Add(New VigaLongitudinalDerecha(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New VigaLongitudinalIzquierda(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New VigaTransversal(P, points, color_3_linea, color_1_metalico))

    End Sub


End Module
