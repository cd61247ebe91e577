' Fills a caller-supplied list of Elemento objects with one fixed set of container parts. The set
' is the frame, floor layers, panels, plates, markings and four pockets with their lids. The parts
' are built in a set order and all of them share the same P array and points list. Three
' System.Drawing objects are created once here and passed to most constructors: a metallic brush,
' a floor brush and a line pen. A few floor parts get Nothing instead.
Imports Econtainer.Container
Module _FR20

    ''' <summary>
    ''' Nothing is cleared first, so new parts go after any entries already in the list, and a
    ''' second call adds the whole set again. Since Point arrays and List are reference types, every
    ''' constructor gets the same P array and points list objects, not copies.
    ''' </summary>
    Sub loadElementsFR20(ByRef elementos As System.Collections.Generic.List(Of Elemento), _
                         ByRef P() As Point, ByRef points As System.Collections.Generic.List(Of Point))
        ' One brush instance, RGB (0, 64, 128), goes to every part except the four floor layers.
        ' Changing its properties later would affect all the parts that hold it.
        Dim color_1_metalico As New SolidBrush(Color.FromArgb(0, 64, 128))
        ' Declared empty and assigned below. Only PisoLaminado30CM receives it.
        Dim color_2_piso As SolidBrush
        ' One pen instance, RGB (192, 192, 192), is shared by every part except the three floor
        ' layers that get Nothing.
        Dim color_3_linea As New Pen(Color.FromArgb(192, 192, 192))

        ' Colores Elemento Piso
        color_2_piso = New SolidBrush(Color.FromArgb(64, 64, 64))

        ' Elemementos del Container
        elementos.Add(New PanelFrontal(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New TravesanoPiso(P, points, color_3_linea, color_1_metalico))

        ' A part's index in the list follows the order of these calls. Inserting or removing a
        ' line here shifts the index of every part added after it.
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

        elementos.Add(New PisoLaminado30CM(P, points, color_3_linea, color_2_piso))
        ' These three floor layers get no pen or brush from this routine. How they appear depends
        ' only on their own classes.
        elementos.Add(New PisoPlywood120CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoPlank35CM(P, points, Nothing, Nothing))
        elementos.Add(New PisoTratamiento15CM(P, points, Nothing, Nothing))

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
        ' Each pocket is added directly before its lid, so the two sit next to each other in the
        ' list.
        elementos.Add(New TapaBolsilloDerecho1(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New BolsilloDerecho2(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New TapaBolsilloDerecho2(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New BolsilloIzquierdo1(P, points, color_3_linea, color_1_metalico))
        elementos.Add(New TapaBolsilloIzquierdo1(P, points, color_3_linea, color_1_metalico))

        elementos.Add(New BolsilloIzquierdo2(P, points, color_3_linea, color_1_metalico))
        ' This is the last part added, so the list ends with this lid once the routine returns.
        elementos.Add(New TapaBolsilloIzquierdo2(P, points, color_3_linea, color_1_metalico))


    End Sub


End Module
