''' <summary>
''' Direct-emission generator. The constructor passes 0 to the base, sets mEta to 1 and the category
''' to EmissDir, and Clone copies the description, catasto, Anno, PhiPn and type settings into a new
''' instance.
''' </summary>
Public Class ClsEmissDir
    Inherits ClsGeneratore

    Public Sub New()
        MyBase.New(0)
        mEta = 1.0#
        mCatGen = EnumCatGen.EmissDir
    End Sub

    Public Function Clone() As ClsEmissDir
        Dim tmp As New ClsEmissDir
        tmp.descr = descr
        tmp.IndCombust = mIndCombust
        tmp.Bservizio = mBservizio
        tmp.PhiPn = mPhiPn
        tmp.Anno = mAnno
        tmp.catasto = catasto
        tmp.TipoCalc = mTipoCalc
        tmp.TipoGen = mTipoGen
        Return tmp


    End Function
End Class
