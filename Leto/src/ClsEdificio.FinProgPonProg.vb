' Keeps the project's window list (FinProg, ClsFinestra items) and joint list (PonProg, ClsGiunto
' items) consistent with the zones that use them, and adds building-level helpers for use
' category, area, the C sum and unheated zones. A collection change enters
' FinProg_CollectionChanged or PonProg_CollectionChanged, which scans the structures of every zone
' in zoneH and zoneU for entries whose Descr matches, asks the user with a MessageBox, and then
' moves or detaches the PropertyChanged handler. Handlers are attached on Add, moved from the old
' item to the new one on Replace, and detached on Remove. Fin_PropertyChanged and
' Pon_PropertyChanged then keep each Descr unique while it is edited.
Imports torvemex.base


Partial Public Class ClsEdificio


  ''' <summary>
  ''' Reacts to a change in FinProg and reads only the first entry of NewItems or OldItems, so a
  ''' change that carries several items is handled only for its first one; actions other than Add,
  ''' Replace and Remove go through the Select without effect.
  ''' </summary>
  Public Sub FinProg_CollectionChanged(ByVal sender As Object, ByVal e As System.Collections.Specialized.NotifyCollectionChangedEventArgs)
    ' Any exception raised while handling the change is caught and discarded, so the change to
    ' FinProg itself is not undone by a failure here.
    Try

      ' *********************
      Select Case e.Action

        ' *** ADD ***'
        Case System.Collections.Specialized.NotifyCollectionChangedAction.Add

          ' *** setta il descr di new item
          ' *****************************************************

          If FinProg.Where(Function(x) x.Descr.StartsWith(DirectCast(e.NewItems(0), ClsFinestra).Descr)).Count > 1 Then
            ' The If above matches by prefix, not by equality, and needs a count above 1 to leave
            ' room for the new item itself: with "F1" already present, adding "F1" gives a count
            ' of 2 and is renamed, and adding "F" next to "F10" is renamed as well.
            DirectCast(e.NewItems(0), ClsFinestra).Descr = ZenvozoStringhe.GetUniqueName(FinProg, DirectCast(e.NewItems(0), ClsFinestra).Descr)

          End If

          ' *** aggiungo event handler nuova finestra 
          AddHandler DirectCast(e.NewItems(0), ClsFinestra).PropertyChanged, AddressOf Fin_PropertyChanged

          ' *** END ADD ***
          ' ************************************************************


        ' *** REPLACE ***
        Case System.Collections.Specialized.NotifyCollectionChangedAction.Replace

          ' *******************************************************************
          Dim newFin As ClsFinestra = DirectCast(e.NewItems(0), ClsFinestra)
          ' The lookup below uses oldFin.Descr, so structures match by name and not by object
          ' identity.
          Dim oldFin As ClsFinestra = DirectCast(e.OldItems(0), ClsFinestra)

          ' *** trova tutte le finestre utilizzate 
          Dim finUsate = zoneH.Concat(zoneU).SelectMany(Function(zo) (New ClsStrutt() {zo.struttEst}).Concat(zo.struttInt).SelectMany(Function(stru) stru.finestre)) _
                                            .Where(Function(fin) fin.Descr = oldFin.Descr).ToList

          ' ano becomes True only when the user answers No in either branch.
          Dim ano As Boolean = False
          If finUsate.Any Then
            ' *** trovate -> chiede in cui modificare ovunque o annullare 
            If MessageBox.Show("Elemento '" & oldFin.Descr & "' utilizzato nel progetto, modificarlo ovunque?", "Modifica",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

              ' The handler moves from the outgoing item to the incoming one, so only items still
              ' in FinProg stay hooked.
              RemoveHandler oldFin.PropertyChanged, AddressOf Fin_PropertyChanged
              AddHandler newFin.PropertyChanged, AddressOf Fin_PropertyChanged
              ' Attaching a handler does not raise PropertyChanged, so it is called directly once
              ' to apply the duplicate-name check to the Descr the new item came with.
              Fin_PropertyChanged(newFin, New System.ComponentModel.PropertyChangedEventArgs("Descr"))

              ' *** modifica tutte le finestre usate ovunque 
              zoneH.Concat(zoneU).ToList.ForEach(Sub(zo)
                                                     Dim stru As ClsStrutt = Nothing
                                                     If zo.struttEst.finestre.Contains(newFin) Then
                                                       stru = zo.struttEst
                                                     Else
                                                       stru = zo.struttInt.Where(Function(x) x.finestre.Contains(newFin)).FirstOrDefault
                                                     End If
                                                   End Sub)

            Else
              ' Declined: the handlers stay as they were, with the old item still hooked.
              ano = True
            End If

          Else

            ' *** non trovate -> modifica direttamente senza chiedere
            If MessageBox.Show("Modificare l'elemento '" & oldFin.Descr & "'?", "Modifica",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

              RemoveHandler oldFin.PropertyChanged, AddressOf Fin_PropertyChanged
              AddHandler newFin.PropertyChanged, AddressOf Fin_PropertyChanged
              ' Same order as in the branch above: unhook old, hook new, then check the new name
              ' once.
              Fin_PropertyChanged(newFin, New System.ComponentModel.PropertyChangedEventArgs("Descr"))
            Else
              ano = True
            End If

          End If

          ' The user's answer is taken after the collection already holds the new item, so ano is
          ' the only trace of a declined change.
          If ano Then
            ' *** torna elemento usato a posizione precedente
            Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
            ' LastOrDefault returns Nothing when no form is open, and BeginInvoke is then skipped.
            If frm IsNot Nothing Then
              frm.BeginInvoke(Sub()
                              End Sub)

            End If


          End If

        ' *** REMOVE ***
        Case System.Collections.Specialized.NotifyCollectionChangedAction.Remove

          ' *******************************************************************

          ' *** aggiorna gli elementi utilizzati  
          ' ************************************
          ' *** trova tutte le strutture che contengono la finestra 
          Dim oldFin As ClsFinestra = DirectCast(e.OldItems(0), ClsFinestra)

          ' The same name search as in Replace, made here with the removed item's Descr.
          Dim finUsate = zoneH.Concat(zoneU).SelectMany(Function(zo) (New ClsStrutt() {zo.struttEst}).Concat(zo.struttInt).SelectMany(Function(stru) stru.finestre)) _
                                            .Where(Function(fin) fin.Descr = oldFin.Descr).ToList

          Dim ano As Boolean = False

          If finUsate.Any Then
            ' *** chiede se eliminare valore da tutte le strutture elencate o annullare
            If MessageBox.Show("Elemento '" & oldFin.Descr & "' utilizzato nel progetto, eliminarlo ovunque?", "Elimina",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

              ' The removed item is unhooked, so later edits to it no longer reach
              ' Fin_PropertyChanged.
              RemoveHandler oldFin.PropertyChanged, AddressOf Fin_PropertyChanged

              ' *** elimina finestre da tutte le strutture 
              zoneH.Concat(zoneU).ToList.ForEach(Sub(zo)
                                                     ' For each zone, the external structure and the
                                                     ' internal structures are searched in turn.
                                                     For Each stru In (New ClsStrutt() {zo.struttEst}).Concat(zo.struttInt)
                                                       Dim re = From fin In stru.finestre
                                                                Where fin.Descr = oldFin.Descr
                                                       ' ToList copies the matches first; otherwise the
                                                       ' query would keep enumerating stru.finestre while
                                                       ' RemoveAt changes it.
                                                       For Each el In re.ToList
                                                         Dim ind As Integer = stru.finestre.IndexOf(el)
                                                         ' Each match is removed by index, so what is left keeps
                                                         ' its relative order.
                                                         stru.finestre.RemoveAt(ind)
                                                       Next
                                                     Next

                                                   End Sub)

              '****************************

            Else
              ano = True
            End If

          Else
            ' *** nessun elemento utilizzato, eliminazione senza chiedere 
            If MessageBox.Show("Eliminare l'elemento '" & oldFin.Descr & "'?", "Elimina",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
              ' Nothing uses the item, so detaching its handler is the only step needed.
              RemoveHandler oldFin.PropertyChanged, AddressOf Fin_PropertyChanged

            Else
              ano = True
            End If


          End If

          If ano Then
            Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
            If frm IsNot Nothing Then
              frm.BeginInvoke(Sub()
                              End Sub)

            End If

          End If

      End Select

    Catch ex As Exception
    End Try

  End Sub

  ' *** gestisce nome unico addFin  **************
  Private Sub Fin_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
    ' The cast assumes sender is a ClsFinestra, as it is for every handler attached in this file.
    Dim newFin As ClsFinestra = DirectCast(sender, ClsFinestra)
    If e.PropertyName.Equals("Descr") Then
      ' Equality is exact here, unlike the prefix test used on Add: renaming "F1" while another
      ' "F1" exists gives a count of 2 and a rename.
      If FinProg.Where(Function(x) x.Descr.Equals(newFin.Descr)).Count > 1 Then
        ' Unhooking before the assignment stops the new Descr from raising PropertyChanged back
        ' into this method; the handler is attached again straight after.
        RemoveHandler newFin.PropertyChanged, AddressOf Fin_PropertyChanged
        newFin.Descr = ZenvozoStringhe.GetUniqueName(FinProg, newFin.Descr)
        AddHandler newFin.PropertyChanged, AddressOf Fin_PropertyChanged
      End If

    End If
  End Sub
  ''' <summary>
  ''' Mirrors FinProg_CollectionChanged for PonProg, with a wider search that also covers
  ''' struttTerr, struttVesp and each zone's controterra entries.
  ''' </summary>
  Public Sub PonProg_CollectionChanged(ByVal sender As Object, ByVal e As System.Collections.Specialized.NotifyCollectionChangedEventArgs)
    Try

      ' *********************
      Select Case e.Action

        ' *** ADD ***'
        Case System.Collections.Specialized.NotifyCollectionChangedAction.Add

          ' *** setta il descr di new item
          ' *****************************************************

          If PonProg.Where(Function(x) x.Descr.StartsWith(DirectCast(e.NewItems(0), ClsGiunto).Descr)).Count > 1 Then
            ' Same prefix count as for windows; a count above 1 means another joint name starts
            ' with the new one.
            DirectCast(e.NewItems(0), ClsGiunto).Descr = ZenvozoStringhe.GetUniqueName(PonProg, DirectCast(e.NewItems(0), ClsGiunto).Descr)

          End If

          ' *** aggiungo event handler nuovo giunto 
          AddHandler DirectCast(e.NewItems(0), ClsGiunto).PropertyChanged, AddressOf Pon_PropertyChanged

          ' *** END ADD ***
          ' ************************************************************


        ' *** REPLACE ***
        Case System.Collections.Specialized.NotifyCollectionChangedAction.Replace
          ' *******************************************************************
          Dim newPon As ClsGiunto = DirectCast(e.NewItems(0), ClsGiunto)
          Dim oldPon As ClsGiunto = DirectCast(e.OldItems(0), ClsGiunto)

          ' *** trova tutte le giunti utilizzate 
          Dim ponUsate = zoneH.Concat(zoneU).SelectMany(Function(zo) (New ClsStrutt() {zo.struttEst, zo.struttTerr, zo.struttVesp}).Concat(zo.struttInt).SelectMany(Function(stru) stru.ponti) _
                                                                       .Concat(zo.controterra.SelectMany(Function(te) te.ponti))) _
                                            .Where(Function(pon) pon.Descr = oldPon.Descr).ToList

          Dim ano As Boolean = False
          If ponUsate.Any Then
            ' *** trovate -> chiede in cui modificare ovunque o annullare 
            If MessageBox.Show("Elemento '" & oldPon.Descr & "' utilizzato nel progetto, modificarlo ovunque?", "Modifica",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

              ' The handler moves to the incoming joint, and Pon_PropertyChanged is then run once
              ' so the new Descr is checked against PonProg.
              RemoveHandler oldPon.PropertyChanged, AddressOf Pon_PropertyChanged
              AddHandler newPon.PropertyChanged, AddressOf Pon_PropertyChanged
              Pon_PropertyChanged(newPon, New System.ComponentModel.PropertyChangedEventArgs("Descr"))

              ' *** modifica tutte le giunti usate ovunque 
              zoneH.Concat(zoneU).ToList.ForEach(Sub(zo)
                                                     Dim stru As ClsStrutt = Nothing
                                                     Dim ter As ClsTerra = Nothing
                                                     ' The structures are tried in a fixed order:
                                                     ' external, ground, crawl space, internal, and only
                                                     ' then the controterra entries.
                                                     If zo.struttEst.ponti.Contains(newPon) Then
                                                       stru = zo.struttEst
                                                     ElseIf zo.struttTerr.ponti.Contains(newPon) Then
                                                       stru = zo.struttTerr
                                                     ElseIf zo.struttVesp.ponti.Contains(newPon) Then
                                                       stru = zo.struttVesp
                                                     Else
                                                       stru = zo.struttInt.Where(Function(x) x.ponti.Contains(newPon)).FirstOrDefault
                                                       If stru Is Nothing Then
                                                         ter = zo.controterra.Where(Function(x) x.ponti.Contains(newPon)).FirstOrDefault
                                                       End If
                                                     End If
                                                   End Sub)

            Else
              ' Declined: the handlers stay on the old joint.
              ano = True
            End If

          Else

            ' *** non trovate -> modifica direttamente senza chiedere
            If MessageBox.Show("Modificare l'elemento '" & oldPon.Descr & "'?", "Modifica",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

              RemoveHandler oldPon.PropertyChanged, AddressOf Pon_PropertyChanged
              AddHandler newPon.PropertyChanged, AddressOf Pon_PropertyChanged
              ' Nothing uses the joint, so after confirmation only the handler moves and the name
              ' is checked.
              Pon_PropertyChanged(newPon, New System.ComponentModel.PropertyChangedEventArgs("Descr"))
            Else
              ano = True
            End If

          End If

          ' ano is True only when the user answered No; the new joint is already in PonProg.
          If ano Then
            ' *** torna elemento usato a posizione precedente
            Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
            If frm IsNot Nothing Then
              frm.BeginInvoke(Sub()
                              End Sub)

            End If


          End If

        ' *** REMOVE ***
        Case System.Collections.Specialized.NotifyCollectionChangedAction.Remove

          ' *******************************************************************

          ' assicurarsi che non sia utilizzato
          ' ****************

          ' *** aggiorna gli elementi utilizzati  
          ' ************************************
          ' *** trova tutte le strutture che contengono la giunto 
          Dim oldPon As ClsGiunto = DirectCast(e.OldItems(0), ClsGiunto)

          ' The name search is rebuilt from the removed joint's Descr over the same structures as
          ' in Replace.
          Dim ponUsate = zoneH.Concat(zoneU).SelectMany(Function(zo) (New ClsStrutt() {zo.struttEst, zo.struttTerr, zo.struttVesp}).Concat(zo.struttInt).SelectMany(Function(stru) stru.ponti) _
                                                                       .Concat(zo.controterra.SelectMany(Function(te) te.ponti))) _
                                            .Where(Function(pon) pon.Descr = oldPon.Descr).ToList

          Dim ano As Boolean = False
          If ponUsate.Any Then
            ' *** chiede se eliminare valore da tutte le strutture elencate o annullare
            If MessageBox.Show("Elemento '" & oldPon.Descr & "' utilizzato nel progetto, eliminarlo ovunque?", "Elimina",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

              ' The removed joint is unhooked before the zones are changed, so later edits to it
              ' are not renamed.
              RemoveHandler oldPon.PropertyChanged, AddressOf Pon_PropertyChanged

              ' *** elimina giunti da tutte le strutture 
              zoneH.Concat(zoneU).ToList.ForEach(Sub(zo)
                                                     ' Matches are copied with ToList before RemoveAt, so
                                                     ' the list is not changed while the query runs over
                                                     ' it.
                                                     For Each stru In (New ClsStrutt() {zo.struttEst}).Concat(zo.struttInt)
                                                       Dim re = From fin In stru.finestre
                                                                Where fin.Descr = oldPon.Descr
                                                       For Each el In re.ToList
                                                         Dim ind As Integer = stru.finestre.IndexOf(el)
                                                         stru.finestre.RemoveAt(ind)
                                                       Next
                                                     Next
                                                   End Sub)

              '****************************

            Else
              ano = True
            End If

          Else
            ' *** nessun elemento utilizzato, eliminazione senza chiedere 
            If MessageBox.Show("Eliminare l'elemento '" & oldPon.Descr & "'?", "Elimina",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
              ' Nothing references the joint; detaching its handler completes the removal.
              RemoveHandler oldPon.PropertyChanged, AddressOf Pon_PropertyChanged

            Else
              ano = True
            End If


          End If


          If ano Then
            Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
            If frm IsNot Nothing Then
              frm.BeginInvoke(Sub()
                              End Sub)

            End If

          End If

      End Select

    Catch ex As Exception
    End Try

  End Sub

  ' *** gestisce nome unico addFin  **************
  Private Sub Pon_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
    ' The cast assumes sender is a ClsGiunto, as it is for every handler attached in this file.
    Dim newPon As ClsGiunto = DirectCast(sender, ClsGiunto)
    If e.PropertyName.Equals("Descr") Then
      ' Exact equality is used: a joint renamed to a Descr that is already in PonProg gives a
      ' count of at least 2 and is given another name.
      If PonProg.Where(Function(x) x.Descr.Equals(newPon.Descr)).Count > 1 Then
        ' The handler is unhooked around the assignment so the rename does not call this method
        ' again.
        RemoveHandler newPon.PropertyChanged, AddressOf Pon_PropertyChanged
        newPon.Descr = ZenvozoStringhe.GetUniqueName(PonProg, newPon.Descr)
        AddHandler newPon.PropertyChanged, AddressOf Pon_PropertyChanged
      End If

    End If
  End Sub


  Public Property DestUso As Byte
    Get
      Return mDestUso
    End Get
    Set(value As Byte)
      ' The new value is stored before the user is asked, so answering No keeps the new building
      ' value and leaves the zones unchanged.
      Dim ol As Byte = mDestUso
      mDestUso = value
      If ol <> mDestUso Then
        ' An old value of 0 skips the question, and zones with DestUso 0 are updated without
        ' asking.
        If ol > 0 Then
          If MessageBox.Show("Modificare tutte le zone con destinazione d'uso " & ZenvozoStringhe.SdestUso(ol) &
                     " in " & ZenvozoStringhe.SdestUso(mDestUso), "Cambio destinazione d'uso",
                     MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Return
          End If
        End If
        ' Only heated zones are updated: with an old value of 2 and a new value of 3, zones at 2
        ' become 3 and zones at 1 stay at 1; zones in zoneU are never touched.
        For Each zo In zoneH
          If zo.DestUso = ol Then
            zo.DestUso = mDestUso
          End If
        Next
      End If
    End Set
  End Property
  ''' <summary>
  ''' Joins the Sclass412 labels of the heated zones with ", ", each distinct label once, in zone
  ''' order; zoneH(0) is read first, so zoneH must hold at least one zone.
  ''' </summary>
  Public Function Class412() As String
    Class412 = Sclass412(zoneH(0).DestUso)

    ' Zone i is checked against every earlier zone j from 0 to i-1; labels A, B, A, C give "A, B,
    ' C".
    For i = 1 To zoneH.Count - 1
      Dim diverso As Boolean = True
      For j = 0 To i - 1
        ' A match with any earlier zone clears diverso, so repeated labels are not appended.
        If Sclass412(zoneH(i).DestUso) = Sclass412(zoneH(j).DestUso) Then diverso = False
      Next
      If diverso Then Class412 = Class412 & ", " & Sclass412(zoneH(i).DestUso)
    Next
  End Function
  ''' <summary>
  ''' Recomputes the total area from scratch; with no heated zones it stays 0.
  ''' </summary>
  Public Sub CalcAreaTot()
    mAreaN = 0

    ' The loop runs from 1 to Count, so the index is i - 1.
    For i As Integer = 1 To zoneH.Count
      ' CalcSup runs before AreaN is read, so each zone's area is fresh when it is added.
      zoneH(i - 1).CalcSup()
      mAreaN += zoneH(i - 1).AreaN
    Next
  End Sub
  ''' <summary>
  ''' Builds C for the heated zone numbered IDzo, counted from 1, as a sum of ChiInt and ChiEst
  ''' terms; an IDzo of 0 leaves everything unchanged.
  ''' </summary>
  Private Sub CalcC(ByVal IDzo As Integer)
    If IDzo = 0 Then Exit Sub
    With zoneH(IDzo - 1)
      ' C is assigned here and only added to afterwards, so a previous result is overwritten
      ' rather than added to.
      .C = .struttEst.ChiInt
      For i As Integer = 0 To .struttInt.Count - 1
        .C += .struttInt(i).ChiInt
      Next
      ' When BsemplTerr is 1, the ground and crawl-space structures are used; for any other value,
      ' the C of each controterra entry is added instead.
      If .BsemplTerr = 1 Then
        .C += .struttTerr.ChiInt + .struttVesp.ChiInt
      Else
        For Each ter In .controterra
          .C += ter.C
        Next
      End If
      .C += .divInt(0).ChiInt
      ' Earlier zones add their divInt(IDzo).ChiEst: with IDzo 2 and three zones, this adds
      ' zoneH(0).divInt(2).ChiEst, then divInt(2) adds both of its terms, and the loop over later
      ' zones runs from 3 to 2, adding nothing.
      For i As Integer = 1 To IDzo - 1
        .C += zoneH(i - 1).divInt(IDzo).ChiEst
      Next
      .C += .divInt(IDzo).ChiInt + .divInt(IDzo).ChiEst
      ' The upper bound is zoneH.Count - 1: with IDzo 1 and three zones, only divInt(2).ChiInt is
      ' added here.
      For i As Integer = IDzo + 1 To zoneH.Count - 1
        .C += .divInt(i).ChiInt
      Next


      ' CalcAlpha runs only after C is complete, so it sees the final sum.
      .CalcAlpha()
    End With
  End Sub

  ''' <summary>
  ''' Adds one unheated zone and a matching new internal structure to each heated zone.
  ''' </summary>
  Public Sub AddZonaU()
    ' The name uses the zone count before the add, plus 1, and is made unique across both heated
    ' and unheated zones; with two unheated zones the proposed name ends in 3.
    zoneU.Add(New ClsZona() With {.Descr = ZenvozoStringhe.GetUniqueName(zoneH.Union(zoneU), "Zona non riscaldata " & zoneU.Count + 1),
                                  .Tipo = 3})
    ' Every heated zone's struttInt grows by one on each call, in step with zoneU.
    For i As Integer = 0 To zoneH.Count - 1
      zoneH(i).struttInt.Add(New ClsStrutt)
    Next
  End Sub

End Class
