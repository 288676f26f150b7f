''' <summary>
''' Provides complex-number arithmetic on the Compl structure and a 2x2 complex matrix product on
''' MatrCompl, whose fields are laid out with M1 and M2 as the top row and M3 and M4 as the bottom
''' row.
''' </summary>
Module modComplessi

    Structure MatrCompl
        Dim M1 As Compl
        Dim M2 As Compl
        Dim M3 As Compl
        Dim M4 As Compl
    End Structure

    Structure Compl
        Dim Re As Double
        Dim Im As Double
    End Structure

    ''' <summary>
    ''' Uses the standard rule (a+bi)(c+di) = (ac-bd) + (ad+bc)i, so (1+2i)(3+4i) gives Re = 3-8 =
    ''' -5 and Im = 4+6 = 10.
    ''' </summary>
    Function ProdCompl(x As Compl, Y As Compl) As Compl
        Dim c As Compl
        c.Re = x.Re * Y.Re - x.Im * Y.Im
        c.Im = x.Re * Y.Im + x.Im * Y.Re

        ProdCompl = c
    End Function

    Function ModCompl(x As Compl) As Double
        Dim [Mod] As Double
        [Mod] = Math.Sqrt(x.Re * x.Re + x.Im * x.Im)

        ModCompl = [Mod]
    End Function

    ''' <summary>
    ''' Forms row-by-column products, so ProdMat(A, B) generally differs from ProdMat(B, A); each
    ''' ProdCompl call runs twice, once for Re and once for Im.
    ''' </summary>
    Function ProdMat(A As MatrCompl, B As MatrCompl) As MatrCompl
        Dim c As MatrCompl
        c.M1.Re = ProdCompl(A.M1, B.M1).Re + ProdCompl(A.M2, B.M3).Re
        c.M1.Im = ProdCompl(A.M1, B.M1).Im + ProdCompl(A.M2, B.M3).Im
        c.M2.Re = ProdCompl(A.M1, B.M2).Re + ProdCompl(A.M2, B.M4).Re
        c.M2.Im = ProdCompl(A.M1, B.M2).Im + ProdCompl(A.M2, B.M4).Im
        c.M3.Re = ProdCompl(A.M3, B.M1).Re + ProdCompl(A.M4, B.M3).Re
        c.M3.Im = ProdCompl(A.M3, B.M1).Im + ProdCompl(A.M4, B.M3).Im
        c.M4.Re = ProdCompl(A.M3, B.M2).Re + ProdCompl(A.M4, B.M4).Re
        c.M4.Im = ProdCompl(A.M3, B.M2).Im + ProdCompl(A.M4, B.M4).Im

        ProdMat = c
    End Function

End Module
