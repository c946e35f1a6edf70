Module Qbdrift

    '' VALORES CONSTANTES DE LAS CONDICIONES INICIALES DEL PROGRAMA
    ' Obligan a cumplir las condiciones iniciales del mismo
    'LIMITACIONES
    'Condiciones iniciales
    Public Const GEN_Po_MAXIMO = 0.99  'Valore decimales del archivo
    Public Const GEN_Po_MINIMO = 0.01   'Valore decimales del archivo
    Public Const GEN_n_MAXIMO = 100.0   'Valores enteros mayores de 2
    Public Const GEN_n_MINIMO = 2.0    'Valores enteros mayores de 2
    Public Const GEN_m_MAXIMO = 130.0   'Valores enteros mayores de 2
    Public Const GEN_m_MINIMO = 2.0    'Valores enteros mayores de 2
    Public Const GEN_it_MAXIMO = 100.0   'Valores enteros mayores de 2
    Public Const GEN_it_MINIMO = 2.0    'Valores enteros mayores de 2

    '' VARIABLES DEL PROGRAMA
    Public Po As Double, n As Double, m As Double, it As Double
    ''' <summary>
    ''' Index 0 of G and FREC is unused. FREC's bounds equal GEN_it_MAXIMO and GEN_m_MAXIMO, so it
    ''' and m must stay within those limits.
    ''' </summary>
    Public G(11) As Double
    Public FREC(100, 130) As Double
    Public NN As Double
    Public IFO As Short, JFO As Short
    Public IF1 As Short, JF1 As Short
    Public LF As Short
    Public FA As Double, FB, PFA, PFB As Double
    Public PM, S2, PG1, PG11 As Double
    Public strGenFijaLineas As String

    Public Sub subGenRealizaCalculos(ByRef dblPo As Double, ByRef dbln As Double, ByRef dblm As Double, ByRef dblit As Double)
        Dim I, J As Short


        'Asignacion de valores
        Po = dblPo
        n = dbln
        m = dblm
        it = dblit
        strGenFijaLineas = ""

        ' NN = 2n draws per line per generation, so n = 50 gives 100. If n < 1, NN keeps its
        ' earlier value.
        If n >= 1 Then
            NN = 2 * n
        End If

        'CALCULA LAS FRECUENCIA DE CADA UNO DE LOS ALELOS EN CADA GENERACION
        Xfrec()

        ' DETERMINA EL LOCUS (GENE) Y EL NUMERO DE LI-
        ' NEA QUE HAN FIJADO EN CADA PRUEBA EL ALELO A
        subGenPrimerasFijaciones()

        'ALMACENA EL NUMERO DE VECES QUE SE HA FIJADO EN EL MISMO
        'LOCUS ANTES DE LA GENERACION IT
        For I = 1 To it
            ' LF restarts for each generation. Only the first generation where all m lines sit at
            ' 0 or 1 sets strGenFijaLineas.
            LF = 0
            For J = 1 To m
                If FREC(I, J) = 0 Or FREC(I, J) = 1 Then
                    LF = LF + 1
                End If
                If LF >= m Then
                    strGenFijaLineas = "ALL THE LINES WERE FIXED IN THE GENERATION " & I.ToString("0")
                    GoTo CalculoFrecuencias
                End If
            Next J
        Next I

CalculoFrecuencias:
        'CALCULO DE LAS FRECUENCIAS DE LOS ALELOS A Y B EN T=IT
        FA = 0
        FB = 0
        PFA = 0
        PFB = 0
        For J = 1 To m
            If FREC(it, J) = 0 Then
                FA = FA + 1
            End If
        Next J
        For J = 1 To m
            If FREC(it, J) = 1 Then
                FB = FB + 1
            End If
        Next J
        PFA = 100 * FA / m
        PFB = 100 * FB / m

    End Sub

    Public Sub Xfrec()

        Dim I, J, K, L As Short
        Dim X As Double

        'VALORES INICIALES DE LAS FRECUENCIAS
        For J = 1 To m
            FREC(1, J) = Po
        Next J

        'CALCULA Y ALMACENA EN LA MATRIZ FREC LAS FRECUENCIAS
        For I = 2 To it
            K = K + 1
            L = K
            For J = 1 To m
                ' This overwrites the global Po, so after the run Po holds the last sampled
                ' frequency, not the starting value.
                Po = FREC(I - 1, J)

                ' 0 and 1 are absorbing: a line that reaches either value keeps it in every later
                ' generation.
                If Po = 0 Then
                    FREC(I, J) = 0
                ElseIf Po = 1 Then
                    FREC(I, J) = 1
                Else
                    K = 0
                    ' Each of the NN draws counts when Rnd is below the parent frequency, and the
                    ' new frequency is the count over NN. For example, NN = 20 and K = 7 give
                    ' 0.35.
                    For L = 1 To NN
                        X = Rnd()
                        If X >= Po Then
                        Else
                            K = K + 1
                        End If
                    Next L
                    Po = K / NN
                    FREC(I, J) = Po
                End If
            Next J
        Next I
    End Sub

    Public Sub subGenPrimerasFijaciones()
        '' Determina el locus (gen) y el número de línea que han fijado
        '' en cada prueba el alelo A 
        '' PRIMERO HAY QUE ENCONTRAR EL PRIMER MOMENTO QUE SE FIJA 
        '' LA FRECUENCIA DEL ALELO A
        Dim I, J As Short
        IFO = 0
        JFO = 0
        IF1 = 0
        JF1 = 0


        ' The scan runs generation by generation, so the earliest generation wins and the lowest
        ' line breaks ties. The indices stay 0 when nothing fixes.
        For I = 1 To it
            For J = 1 To m
                If FREC(I, J) <> 0 Then
                Else
                    IFO = I
                    JFO = J
                    GoTo BusquedaFijacionB
                End If
            Next J
        Next I

BusquedaFijacionB:
        '' TERMINADO EL CALCULO ANTERIOR, ENCONTRAR EL PRIMER MOMENTO 
        '' QUE SE FIJA EN B Y CUANDO OCURRE
        For I = 1 To it
            For J = 1 To m
                If FREC(I, J) <> 1 Then
                Else
                    IF1 = I
                    JF1 = J
                    Exit Sub
                End If

            Next J
        Next I

    End Sub

    Public Sub subGenGraficoDatos(ByRef JJ As Short)
        Dim I, J4 As Short
        Dim SPO1, SPO2, SPO4 As Double
        For I = 1 To 11
            G(I) = 0
        Next
        For J4 = 1 To m
            SPO1 = FREC(JJ, J4)
            SPO4 = SPO1 * 100
            ' Exactly 0 and exactly 100 get their own bins. Values in between go to bins 2 to 10.
            Select Case SPO4
                Case Is = 0
                    G(1) = G(1) + 1
                Case Is < 15
                    G(2) = G(2) + 1
                Case Is < 25
                    G(3) = G(3) + 1
                Case Is < 35
                    G(4) = G(4) + 1
                Case Is < 45
                    G(5) = G(5) + 1
                Case Is < 55
                    G(6) = G(6) + 1
                Case Is < 65
                    G(7) = G(7) + 1
                Case Is < 75
                    G(8) = G(8) + 1
                Case Is < 85
                    G(9) = G(9) + 1
                Case Is < 100
                    G(10) = G(10) + 1
                Case Is = 100
                    G(11) = G(11) + 1
                Case Else
                    G(1) = G(1) + 1
            End Select
        Next J4
        SPO1 = 0
        SPO2 = 0
        For J4 = 1 To m
            SPO1 = SPO1 + FREC(JJ, J4)
            SPO2 = SPO2 + (FREC(JJ, J4) ^ 2)
        Next J4
        PM = SPO1 / m
        ' This is the sample variance with an m - 1 divisor, so m must be at least 2. For example,
        ' frequencies 0 and 1 give PM = 0.5 and S2 = 0.5.
        S2 = (SPO2 - ((SPO1 ^ 2) / m)) / (m - 1)
        PG1 = (G(1) / m) * 100
        PG11 = (G(11) / m) * 100
    End Sub


End Module
