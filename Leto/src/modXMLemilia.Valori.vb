' Writes fixed-shape XML blocks into a shared StreamWriter, each block opened and closed with an
' "mstns:" prefixed tag. Every helper takes its child values positionally from a ParamArray and
' hands each one, with its child name, to TagEmilia between the opening and closing lines, so the
' caller must pass the values in exactly the order each helper reads them. Identificativo is the
' one helper with a fixed tag name and named parameters.
Imports System.IO

Partial Module modXMLemilia
    ''' <summary>
    ''' Writes one "valore" child per argument, however many are passed. With no values, UBound of
    ''' the empty array is -1, so the loop is skipped and only the open and close lines are written.
    ''' </summary>
    Private Sub DodiciValori(ByRef f As StreamWriter, Tag As String, ParamArray Val() As String)
        f.WriteLine("<mstns:" & Tag & ">")
        ' Twelve values give indices 0 through 11, in argument order.
        For mese = 0 To UBound(Val)
            TagEmilia(f, "valore", Val(mese))
        Next
        f.WriteLine("</mstns:" & Tag & ">")

    End Sub

    ''' <summary>
    ''' Needs at least seven values, and a shorter call throws IndexOutOfRangeException. Extra
    ''' values are ignored.
    ''' </summary>
    Private Sub ValoriMensiliPannelliSolari(ByRef f As StreamWriter, Tag As String, ParamArray Val() As String)
        f.WriteLine("<mstns:" & Tag & ">")
        TagEmilia(f, "energiaUtileL", Val(0))
        TagEmilia(f, "energiaUtileW", Val(1))
        TagEmilia(f, "energiaUtileC", Val(2))
        ' The fourth value, Val(3), is the produced energy, which sits between the C and H
        ' useful-energy values.
        TagEmilia(f, "energiaProdotta", Val(3))
        TagEmilia(f, "energiaUtileH", Val(4))
        TagEmilia(f, "energiaUtileV", Val(5))
        TagEmilia(f, "energiaEsportata", Val(6))

        f.WriteLine("</mstns:" & Tag & ">")

    End Sub

    ''' <summary>
    ''' Reads exactly the first five values, in the order written below.
    ''' </summary>
    Private Sub ValoriMensiliGeneratori(ByRef f As StreamWriter, Tag As String, ParamArray Val() As String)
        f.WriteLine("<mstns:" & Tag & ">")
        TagEmilia(f, "fabbisogno", Val(0))
        TagEmilia(f, "energiaInIngresso", Val(1))
        TagEmilia(f, "perdite", Val(2))
        TagEmilia(f, "energiaElettrica", Val(3))
        TagEmilia(f, "efficienza", Val(4))
        f.WriteLine("</mstns:" & Tag & ">")

    End Sub
    Private Sub ValoriUTA(ByRef f As StreamWriter, Tag As String, ParamArray Val() As String)
        f.WriteLine("<mstns:" & Tag & ">")
        TagEmilia(f, "fabbisogno", Val(0))
        TagEmilia(f, "energiaElettrica", Val(1))

        f.WriteLine("</mstns:" & Tag & ">")

    End Sub
    ''' <summary>
    ''' Here the produced energy comes first, Val(0), unlike the panel helper, where it is Val(3).
    ''' </summary>
    Private Sub ValoriMensiliSolareTermico(ByRef f As StreamWriter, Tag As String, ParamArray Val() As String)
        f.WriteLine("<mstns:" & Tag & ">")
        TagEmilia(f, "energiaProdotta", Val(0))
        TagEmilia(f, "energiaUtileH", Val(1))
        TagEmilia(f, "energiaUtileW", Val(2))
        TagEmilia(f, "energiaExtra", Val(3))

        f.WriteLine("</mstns:" & Tag & ">")

    End Sub
    Private Sub ValoriMensiliAusiliariElettrico(ByRef f As StreamWriter, Tag As String, ParamArray Val() As String)
        f.WriteLine("<mstns:" & Tag & ">")
        TagEmilia(f, "generazione", Val(0))
        TagEmilia(f, "uta", Val(1))
        TagEmilia(f, "distribuzione", Val(2))
        TagEmilia(f, "emissione", Val(3))
        f.WriteLine("</mstns:" & Tag & ">")

    End Sub
    ''' <summary>
    ''' Needs nine values, Val(0) to Val(8).
    ''' </summary>
    Private Sub ValoriMensiliCapacitàTermica(ByRef f As StreamWriter, Tag As String, ParamArray Val() As String)
        f.WriteLine("<mstns:" & Tag & ">")
        TagEmilia(f, "HTR", Val(0))
        TagEmilia(f, "HVE", Val(1))
        TagEmilia(f, "extraFlusso", Val(2))
        TagEmilia(f, "trasmissione", Val(3))
        TagEmilia(f, "ventilazione", Val(4))
        TagEmilia(f, "apportiSolari", Val(5))
        TagEmilia(f, "apportiInterni", Val(6))
        TagEmilia(f, "apportiInterniLatenti", Val(7))
        TagEmilia(f, "fabbisogno", Val(8))
        f.WriteLine("</mstns:" & Tag & ">")

    End Sub
    ''' <summary>
    ''' Always writes the "identificativo" element, whatever block it is nested in.
    ''' </summary>
    Private Sub Identificativo(ByRef f As StreamWriter, Id As String, Desc As String, noteSW As String)
        f.WriteLine("<mstns:identificativo>")
        TagEmilia(f, "id", Id)
        TagEmilia(f, "descrizione", Desc)
        TagEmilia(f, "noteSoftware", noteSW)
        f.WriteLine("</mstns:identificativo>")

    End Sub
    Private Sub ValoriMensiliNonClimatizzati(ByRef f As StreamWriter, Tag As String, ParamArray Val() As String)
        f.WriteLine("<mstns:" & Tag & ">")
        ' In the monthly form, solar gains come before extra flow. The annual helper below
        ' reverses that order, so the two calls are not interchangeable.
        TagEmilia(f, "temperatura", Val(0))
        TagEmilia(f, "apportiSolari", Val(1))
        TagEmilia(f, "extraFlusso", Val(2))
        TagEmilia(f, "apportiInterniSensibili", Val(3))
        f.WriteLine("</mstns:" & Tag & ">")

    End Sub
    Private Sub ValoriAnnualiNonClimatizzati(ByRef f As StreamWriter, Tag As String, ParamArray Val() As String)
        f.WriteLine("<mstns:" & Tag & ">")
        TagEmilia(f, "extraFlusso", Val(0))
        TagEmilia(f, "apportiSolari", Val(1))
        TagEmilia(f, "apportiInterniSensibili", Val(2))
        f.WriteLine("</mstns:" & Tag & ">")

    End Sub


End Module
