Imports System.Collections.ObjectModel
Imports System.Reflection.Emit
Imports System.Windows.Forms
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.RtfRendering
Imports Newtonsoft.Json.Linq
Public Class ClsProgInvolucro
    Public descr As String
    Public anagr As New ClsAnagr
    Public clima As New ClsClima
    ''' <summary>
    ''' Field initializers run in declaration order, so clima already exists here; declaring condInt
    ''' above clima would pass Nothing.
    ''' </summary>
    Public condInt As New ClsCondSup(clima)
    Public pareti As New Collection(Of ClsPareteBase)
    ''' <summary>
    ''' Lista delle finestre installate
    ''' </summary>
    Public finestre As New Collection(Of ClsFinestra)
    ''' <summary>
    ''' Lista dei ponti termici lineari collegati all'involucro
    ''' </summary>
    Public ponti As New Collection(Of ClsGiunto)

End Class
