''' <summary>
''' Evaluates the arithmetic left in a cost-table formula once its letters are replaced by
''' numbers: + - * / with the usual precedence, parentheses and unary minus. Decimals use the
''' current culture's separator (the substituted numbers are written with it); a "." is read as a
''' decimal point as well, for constants written in the formula itself. Spaces are skipped. Any
''' other character, a missing operand or an unclosed parenthesis throws.
''' </summary>
Public Class Evaluator

#Region "Atributos"
    Private _texto As String
    Private _pos As Integer
#End Region

    Public Function Eval(ByVal formula As String) As Double
        _texto = If(formula, String.Empty)
        _pos = 0
        Dim valor As Double = Expresion()
        SaltarEspacios()
        If _pos < _texto.Length Then Throw New Exception(Fallo("caracter inesperado"))
        Return valor
    End Function

    ' expresion := termino (("+" | "-") termino)*
    Private Function Expresion() As Double
        Dim valor As Double = Termino()
        Do
            SaltarEspacios()
            If Siguiente("+"c) Then
                valor += Termino()
            ElseIf Siguiente("-"c) Then
                valor -= Termino()
            Else
                Return valor
            End If
        Loop
    End Function

    ' termino := factor (("*" | "/") factor)*
    Private Function Termino() As Double
        Dim valor As Double = Factor()
        Do
            SaltarEspacios()
            If Siguiente("*"c) Then
                valor *= Factor()
            ElseIf Siguiente("/"c) Then
                valor /= Factor()
            Else
                Return valor
            End If
        Loop
    End Function

    ' factor := "-" factor | "(" expresion ")" | numero
    Private Function Factor() As Double
        SaltarEspacios()
        If Siguiente("-"c) Then Return -Factor()
        If Siguiente("("c) Then
            Dim valor As Double = Expresion()
            SaltarEspacios()
            If Not Siguiente(")"c) Then Throw New Exception(Fallo("falta ')'"))
            Return valor
        End If
        Return Numero()
    End Function

    Private Function Numero() As Double
        Dim separador As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim digitos As New System.Text.StringBuilder
        Dim conDecimales As Boolean = False
        Do While _pos < _texto.Length
            If Char.IsDigit(_texto(_pos)) Then
                digitos.Append(_texto(_pos))
                _pos += 1
            ElseIf Not conDecimales AndAlso String.CompareOrdinal(_texto, _pos, separador, 0, separador.Length) = 0 Then
                digitos.Append("."c)
                _pos += separador.Length
                conDecimales = True
            ElseIf Not conDecimales AndAlso _texto(_pos) = "."c Then
                digitos.Append("."c)
                _pos += 1
                conDecimales = True
            Else
                Exit Do
            End If
        Loop
        If digitos.Length = 0 OrElse digitos.ToString() = "." Then Throw New Exception(Fallo("se esperaba un numero"))
        Return Double.Parse(digitos.ToString(), Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function Siguiente(ByVal c As Char) As Boolean
        If _pos < _texto.Length AndAlso _texto(_pos) = c Then
            _pos += 1
            Return True
        End If
        Return False
    End Function

    Private Sub SaltarEspacios()
        Do While _pos < _texto.Length AndAlso Char.IsWhiteSpace(_texto(_pos))
            _pos += 1
        Loop
    End Sub

    Private Function Fallo(ByVal motivo As String) As String
        Return String.Format("Formula '{0}': {1} en la posicion {2}", _texto, motivo, _pos + 1)
    End Function

End Class
