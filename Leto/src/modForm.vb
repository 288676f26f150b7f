''' <summary>
''' Fills a DataGridView with the six ventilation flow items of a ClsCarico. CaricaGrdQv must run
''' first, because it adds the six rows and their header labels. AggiornaGrdQv then writes the
''' matching carico values into column 0 of those rows in the same order.
''' </summary>
Module ModForm

    Public Sub CaricaGrdQv(ByRef grd As DataGridView)
        With grd.Rows
            .Add(6)
            .Item(0).HeaderCell.Value = "ricambio minimo qv,min"
            .Item(1).HeaderCell.Value = "attraverso l'involucro qv,env"
            .Item(2).HeaderCell.Value = "attraverso grandi aperture qv,open"
            .Item(3).HeaderCell.Value = "immissione qv,sup"
            .Item(4).HeaderCell.Value = "estrazione qv,exh + qv,comb"
            .Item(5).HeaderCell.Value = "ventilazione meccanica qv,techn"
        End With
    End Sub
    ''' <summary>
    ''' When bUms is True, each value is divided by 3600 and shown with three decimals, so 360
    ''' becomes "0.100". Otherwise it is shown unchanged with one decimal, so 360 becomes "360.0".
    ''' </summary>
    Public Sub AggiornaGrdQv(ByRef grd As DataGridView, ByRef carico As ClsCarico, Optional ByVal bUms As Boolean = False)
        With grd
            If bUms Then
                .Rows(0).Cells(0).Value = (carico.QvMin / 3600).ToString("0.000")
                .Rows(1).Cells(0).Value = (carico.QvEnv / 3600).ToString("0.000")
                .Rows(2).Cells(0).Value = (carico.QvOpen / 3600).ToString("0.000")
                .Rows(3).Cells(0).Value = (carico.QvSup / 3600).ToString("0.000")
                .Rows(4).Cells(0).Value = (carico.QvExh / 3600).ToString("0.000")
                .Rows(5).Cells(0).Value = (carico.QvTechn / 3600).ToString("0.000")
            Else
                .Rows(0).Cells(0).Value = carico.QvMin.ToString("0.0")
                .Rows(1).Cells(0).Value = carico.QvEnv.ToString("0.0")
                .Rows(2).Cells(0).Value = carico.QvOpen.ToString("0.0")
                .Rows(3).Cells(0).Value = carico.QvSup.ToString("0.0")
                .Rows(4).Cells(0).Value = carico.QvExh.ToString("0.0")
                .Rows(5).Cells(0).Value = carico.QvTechn.ToString("0.0")
            End If
            ' Removes the default selection highlight after the values have been refreshed.
            .ClearSelection()
        End With
    End Sub


End Module
