Imports Econtainer.Container

Module _TQ20

    ''' <summary>
    ''' Appends the TQ20 parts to the caller's list without clearing it, so a second call adds every
    ''' part again. A null list fails at the first Add. Every element receives the same P array and
    ''' points list, not copies.
    ''' </summary>
    Public Sub loadElementsTQ20(ByRef elementos As List(Of Elemento), ByVal P() As Container.Point, ByVal points As List(Of Container.Point))

        ' The single pen and these brushes are shared by every element below, so changing a
        ' property on one changes it for all of them.
        Dim GrayBrush As New SolidBrush(Color.FromArgb(0, 64, 128))
        Dim brushpiso As SolidBrush
        Dim Pen As New Pen(Color.FromArgb(192, 192, 192))

        brushpiso = New SolidBrush(Color.FromArgb(192, 96, 0))

        ' Brush comes before pen here, the reverse of every other call in this file; keep this
        ' order matched to Tanque's constructor.
        elementos.Add(New Tanque(P, points, brushpiso, Pen))
        elementos.Add(New RefuerzoPosteriorIzqSup(P, points, Pen, GrayBrush))
        elementos.Add(New RefuerzoPosteriorIzqInf(P, points, Pen, GrayBrush))
        elementos.Add(New RefuerzoPosteriorDerSup(P, points, Pen, GrayBrush))
        elementos.Add(New RefuerzoPosteriorDerInf(P, points, Pen, GrayBrush))
        elementos.Add(New RefuerzoFrontalIzqSup(P, points, Pen, GrayBrush))
        elementos.Add(New RefuerzoFrontalIzqInf(P, points, Pen, GrayBrush))
        elementos.Add(New RefuerzoFrontalDerSup(P, points, Pen, GrayBrush))
        elementos.Add(New RefuerzoFrontalDerInf(P, points, Pen, GrayBrush))
        elementos.Add(New PostePosteriorIzquierdo(P, points, Pen, GrayBrush))
        elementos.Add(New PostePosteriorDerecho(P, points, Pen, GrayBrush))
        elementos.Add(New posteFrontalIzquierdo(P, points, Pen, GrayBrush))
        elementos.Add(New posteFrontalDerecho(P, points, Pen, GrayBrush))
        elementos.Add(New escalera(P, points, Pen, graybrush))
        elementos.Add(New VigaFrontalSuperior(P, points, Pen, graybrush))
        elementos.Add(New VigaFrontalInferior(P, points, Pen, graybrush))
        elementos.Add(New VigaLateralIzquierdaInferior(P, points, Pen, graybrush))
        elementos.Add(New VigaLateralDerechaInferior(P, points, Pen, graybrush))
        elementos.Add(New VigaPosteriorSuperior(P, points, Pen, graybrush))
        elementos.Add(New VigaPosteriorInferior(P, points, Pen, graybrush))
        elementos.Add(New dadoPosteriorSuperiorIzquierdo(P, points, Pen, graybrush))
        elementos.Add(New dadoPosteriorSuperiorDerecho(P, points, Pen, graybrush))
        elementos.Add(New dadoPosteriorInferiorIzquierdo(P, points, Pen, graybrush))
        elementos.Add(New dadoPosteriorInferiorDerecho(P, points, Pen, graybrush))
        elementos.Add(New dadoFrontalrSuperiorIzquierdo(P, points, Pen, graybrush))
        elementos.Add(New dadoFrontalSuperiorDerecho(P, points, Pen, graybrush))
        elementos.Add(New dadoFrontalInferiorIzquierdo(P, points, Pen, graybrush))
        elementos.Add(New dadoFrontalInferiorDerecho(P, points, Pen, graybrush))


    End Sub


End Module
