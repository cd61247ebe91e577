' Fills a caller-supplied list with the parts of a second layout, built from the same point array
' and point list as the other loader. It uses a shared pen, a brush with the same blue value as
' the other loader, and an orange brush for the first part only. Many of the classes added here,
' such as the posts, beams and Dado parts, are the same classes the other loader adds, so changing
' them affects both layouts.
Imports Econtainer.Container

Module _TQ20

    ''' <summary>
    ''' Like the other loader, this routine only appends to elementos, so a second call on the same
    ''' list duplicates every part.
    ''' </summary>
    Public Sub loadElementsTQ20(ByRef elementos As List(Of Elemento), ByVal P() As Container.Point, ByVal points As List(Of Container.Point))

        Dim BlueBrush As New SolidBrush(Color.FromArgb(0, 64, 128))
        Dim OrangeBrush As SolidBrush
        Dim Pen As New Pen(Color.FromArgb(192, 192, 192))

        ' OrangeBrush goes only to Tanque, whose call lists the brush before the pen.
        OrangeBrush = New SolidBrush(Color.FromArgb(192, 96, 0))

        elementos.Add(New Tanque(P, points, OrangeBrush, Pen))
        elementos.Add(New RefuerzoPosteriorIzqSup(P, points, Pen, BlueBrush))
        elementos.Add(New RefuerzoPosteriorIzqInf(P, points, Pen, BlueBrush))
        elementos.Add(New RefuerzoPosteriorDerSup(P, points, Pen, BlueBrush))
        elementos.Add(New RefuerzoPosteriorDerInf(P, points, Pen, BlueBrush))
        elementos.Add(New RefuerzoFrontalIzqSup(P, points, Pen, BlueBrush))
        elementos.Add(New RefuerzoFrontalIzqInf(P, points, Pen, BlueBrush))
        elementos.Add(New RefuerzoFrontalDerSup(P, points, Pen, BlueBrush))
        elementos.Add(New RefuerzoFrontalDerInf(P, points, Pen, BlueBrush))
        elementos.Add(New PostePosteriorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New PostePosteriorDerecho(P, points, Pen, BlueBrush))
        elementos.Add(New PosteFrontalIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New PosteFrontalDerecho(P, points, Pen, BlueBrush))
        elementos.Add(New Escalera(P, points, Pen, BlueBrush))
        elementos.Add(New VigaFrontalSuperior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaFrontalInferior(P, points, Pen, BlueBrush))
        ' Only the lower side beams are added here. Unlike the other loader, this one adds no
        ' wall, door or floor parts.
        elementos.Add(New VigaLateralIzquierdaInferior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaLateralDerechaInferior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaPosteriorSuperior(P, points, Pen, BlueBrush))
        elementos.Add(New VigaPosteriorInferior(P, points, Pen, BlueBrush))
        elementos.Add(New DadoPosteriorSuperiorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New DadoPosteriorSuperiorDerecho(P, points, Pen, BlueBrush))
        elementos.Add(New DadoPosteriorInferiorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New DadoPosteriorInferiorDerecho(P, points, Pen, BlueBrush))
        elementos.Add(New DadoFrontalrSuperiorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New DadoFrontalSuperiorDerecho(P, points, Pen, BlueBrush))
        elementos.Add(New DadoFrontalInferiorIzquierdo(P, points, Pen, BlueBrush))
        elementos.Add(New DadoFrontalInferiorDerecho(P, points, Pen, BlueBrush))


    End Sub


End Module
