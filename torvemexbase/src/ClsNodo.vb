''' <summary>
''' Classe che restituisce la distribuizone dei materiali per n° (M) e m° (N)
''' </summary>
''' <remarks></remarks>
Public Class ClsNodo
    ''' <summary>
    ''' Holds the material of each node, indexed 0 to M+4 by 0 to N+4, so M = 3 and N = 2 give 8 by
    ''' 7 cells. It stays Nothing until both M and N are above 0.
    ''' </summary>
    Public mat(,) As ClsMateriale

    Private mM As Integer
    Private mN As Integer

    ''' <summary>
    ''' Setting a.M while a.N is still 0 allocates nothing; setting a.N then allocates a fresh grid
    ''' whose cells are replaced by clones. If either size is 0, a.mat stays Nothing and is returned
    ''' at once.
    ''' </summary>
    Public Function Clone() As ClsNodo
        Dim a As New ClsNodo
        a.M = mM
        a.N = mN
        If a.mat Is Nothing Then Return a
        For m As Integer = 0 To mM + 4
            For n As Integer = 0 To mN + 4
                a.mat(m, n) = mat(m, n).Clone
            Next n
        Next m
        Return a
    End Function
    Public Property M As Integer
        Get
            Return mM
        End Get
        Set(ByVal value As Integer)
            Dim oldm As Integer = mM
            mM = value
            ' With either size at 0, only mM changes and the grid is left as it is.
            If (mM * mN > 0) Then
                Dim m, n, mmax As Integer
                If mat Is Nothing Then                  'Non c'è nessuna array inizializzata
                    ReDim mat(mM + 4, mN + 4)
                    For m = 0 To mM + 4
                        For n = 0 To mN + 4
                            mat(m, n) = New ClsMateriale
                        Next n
                    Next m
                    Exit Property
                End If
                ' The old row count is read from the array rather than from the previous mM,
                ' because the array is only resized while both sizes are above 0.
                oldm = mat.GetUpperBound(0) - 4
                ' If N changed while M was 0, the columns are stale. mM is set back to the array's
                ' row count so that the N setter resizes only the columns, and then the new M is
                ' restored.
                If mat.GetUpperBound(1) <> mN + 4 Then
                    Dim newn As Integer = mN
                    Dim newm As Integer = mM
                    mN = mat.GetUpperBound(1) - 4
                    mM = oldm
                    Me.N = newn
                    mM = newm
                End If
                mmax = mM + 4
                Dim temp(oldm + 4, mN + 4) As ClsMateriale      'Memorizza i requisiti che verranno cenati
                For m = 0 To oldm + 4
                    For n = 0 To mN + 4
                        temp(m, n) = mat(m, n).Clone
                    Next n
                Next m
                ReDim mat(mmax, mN + 4)
                ' The first rows keep their materials and the last five rows take the old last
                ' five. For example, going from M 3 to M 5 gives rows 0-2 from old rows 0-2, new
                ' rows 3-4, and rows 5-9 from old rows 3-7.
                For m = 0 To (System.Math.Min(oldm, mM) - 1)    'Mantiene le corrispondenze
                    For n = 0 To mN + 4
                        mat(m, n) = temp(m, n).Clone
                    Next n
                Next m
                If mM > oldm Then                               'Se aumenta lo spessore aggiungendo nodi 
                    For m = oldm To mM - 1                      'Inverno: Si aggiunge al nodo = 0 sul bordo dell'involucro 
                        For n = 0 To mN + 4 'memorizzato in temp(0)
                            mat(m, n) = New ClsMateriale
                        Next n
                    Next m
                    For m = mM To mmax
                        For n = 0 To mN + 4
                            mat(m, n) = temp(m - (mM - oldm), n).Clone
                        Next n
                    Next m
                Else
                    ' Shrinking drops middle rows: going from M 5 to M 3 keeps rows 0-2 and fills
                    ' rows 3-7 from old rows 5-9.
                    For m = mM To mmax                          'Estate: Si aggiunge al nodo = 0 sul bordo dell'involucro
                        For n = 0 To mN + 4 'memorizzato in temp(0)
                            mat(m, n) = temp(m + (oldm - mM), n).Clone
                        Next n
                    Next m
                End If
            End If
        End Set
    End Property

    Public Property N As Integer
        Get
            Return mN
        End Get
        Set(value As Integer)
            Dim oldn As Integer = mN
            mN = value
            If mM * mN > 0 Then
                Dim m, n, nmax As Integer
                If mat Is Nothing Then
                    ReDim mat(mM + 4, mN + 4)
                    For m = 0 To mM + 4
                        For n = 0 To mN + 4
                            mat(m, n) = New ClsMateriale
                        Next n
                    Next m
                    Exit Property
                End If
                oldn = mat.GetUpperBound(1) - 4
                ' ReDim Preserve below can change only the last dimension, so a stale row count is
                ' corrected first through the M setter.
                If mat.GetUpperBound(0) <> mM + 4 Then
                    Dim newm As Integer = mM
                    Dim newn As Integer = mN
                    mM = mat.GetUpperBound(0) - 4
                    mN = oldn
                    Me.M = newm
                    mN = newn
                End If
                nmax = mN + 4
                Dim temp(mM + 4, oldn + 4) As ClsMateriale
                For m = 0 To mM + 4
                    For n = 0 To oldn + 4
                        temp(m, n) = mat(m, n).Clone
                    Next n
                Next m
                ' Preserve keeps the columns below the smaller of the old and new N. The loop adds
                ' new cells for added columns and puts the old last five columns at the end.
                ReDim Preserve mat(mM + 4, mN + 4)
                For m = 0 To mM + 4
                    If mN > oldn Then
                        For n = oldn To mN - 1
                            mat(m, n) = New ClsMateriale
                        Next n
                        For n = mN To nmax
                            mat(m, n) = temp(m, n - (mN - oldn)).Clone
                        Next n
                    Else
                        For n = mN To nmax
                            mat(m, n) = temp(m, n + (oldn - mN)).Clone
                        Next n
                    End If
                Next m
            End If
        End Set
    End Property
    Public Sub New()

    End Sub
End Class
