Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Collections.ObjectModel

Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.RtfRendering

''' <summary>
''' NonDef has the value 0, so a field of this type that was never assigned reads as NonDef.
''' </summary>
Public Enum TPform
    NonDef
    Poligono
    Rettangolo
    Circolare
    Trapezio
    Triangolo
End Enum

''' <summary>
''' Base for envelope objects. Copying goes through CreaCopia, and the storage members below do
''' nothing unless a subclass overrides them, so calling one that is not overridden has no effect.
''' </summary>
Public Class ClsInvolucro
    Implements INotifyPropertyChanged, ICloneable

    Protected mDescr As String = ""
    ''' <summary>
    ''' Keyed by property name. NotifyPropertyChanged fills it after the new value is assigned, so
    ''' it holds the value at the last notification, not the one before it.
    ''' </summary>
    Private _previousValues As New Dictionary(Of String, Object)
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Overridable Property Descr As String
        Get
            Return mDescr
        End Get
        Set(value As String)
            ' String.Equals compares ordinally, so setting the same text raises nothing, while
            ' Nothing and an empty string count as different.
            If Not String.Equals(mDescr, value) Then
                mDescr = value
                NotifyPropertyChanged("Descr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Copia i dati le informazioni da un involucro ad un altro di pari tipo.
    ''' Utilizzo interno
    ''' </summary>
    ''' <returns></returns>
    Protected Overridable Function CreaCopia() As ClsInvolucro
        ' Only public constructors are checked, and ci only decides whether ZenvozoIO.Prog.Clima
        ' is passed. Activator then picks the constructor matching that single argument, so the
        ' type needs a public constructor taking just a ClsClima, or none. Only Descr is copied
        ' here.
        Dim ty As Type = Me.GetType
        Dim co As Reflection.ConstructorInfo() = ty.GetConstructors
        Dim ci As Reflection.ConstructorInfo = co.FirstOrDefault(Function(c)
                                                                     Dim params As Reflection.ParameterInfo() = c.GetParameters
                                                                     Return params.Any(Function(p) p.ParameterType Is GetType(ClsClima))
                                                                 End Function)
        Dim pa As ClsInvolucro
        If ci IsNot Nothing AndAlso ZenvozoIO.Prog.Clima IsNot Nothing Then
            pa = Activator.CreateInstance(ty, ZenvozoIO.Prog.Clima)
        Else
            pa = Activator.CreateInstance(ty)
        End If
        pa.Descr = Me.Descr
        Return pa
    End Function

    ''' <summary>
    ''' Both Clone members go through CreaCopia, so a subclass only needs to override that.
    ''' </summary>
    Public Function Clone() As ClsInvolucro
        Return CreaCopia()
    End Function

    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return CreaCopia()
    End Function

    ''' <summary>
    ''' Unlike NotifyPropertyChanged, this does not record the value in _previousValues.
    ''' </summary>
    Protected Overridable Sub OnPropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
    Public Overridable Sub NotifyPropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        ' propertyName must be a public property of the runtime type. Otherwise GetProperty
        ' returns Nothing and this throws after the event has already been raised.
        SetPreviousValue(propertyName, Me.GetType().GetProperty(propertyName).GetValue(Me))

    End Sub

    Public Function GetPreviousValue(ByVal propertyName As String) As Object
        If _previousValues.ContainsKey(propertyName) Then
            Return _previousValues(propertyName)
        Else
            Return Nothing
        End If

    End Function
    Public Sub SetPreviousValue(ByVal propertyName As String, ByVal value As Object)
        If _previousValues.ContainsKey(propertyName) Then
            _previousValues(propertyName) = value
        Else
            _previousValues.Add(propertyName, value)
        End If
    End Sub

    ''' <summary>
    ''' Interfaccia  per oggetti da importare
    ''' </summary>
    ''' <returns></returns>
    Public Interface IStruttura
        ReadOnly Property HtOpa As Double
        ReadOnly Property HtFin As Double
        ReadOnly Property HtPon As Double
    End Interface

    Public Overridable Sub LoadDgv(cmd As IDbCommand, ByRef grdImp As DataGridView)

    End Sub
    ''' <summary>
    ''' Restituisce il collegamento agli oggetti selezionati da importare
    ''' </summary>
    ''' <returns></returns>
    Public Overridable Function Importa(ByRef grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        ' DataSource must be a DataTable with a chk column convertible to Boolean (DBNull throws)
        ' and the ID in column 0. Tag holds the connection, and anything that is not an
        ' OleDbConnection is cast to SQLiteConnection. Objects get the runtime type of Me and are
        ' built with ZenvozoIO.Prog.Clima. With no checked row the result is empty.
        Dim objsIm As New ObservableCollection(Of ClsInvolucro)
        Dim dt As DataTable = CType(grdImp.DataSource, DataTable)
        For Each r As DataRow In dt.Rows
            If Convert.ToBoolean(r("chk")) Then
                Dim ID As Integer = r(0)
                Dim pa As ClsInvolucro = Activator.CreateInstance(Me.GetType, ZenvozoIO.Prog.Clima)
                If TypeOf grdImp.Tag Is OleDbConnection Then
                    pa.Apri(DirectCast(grdImp.Tag, OleDbConnection), ID)
                Else
                    pa.Apri(DirectCast(grdImp.Tag, SQLiteConnection), ID)
                End If
                objsIm.Add(pa)
            End If
        Next r
        Return objsIm
    End Function

    Public Overridable Function CreaDoc() As Document
        Return New Document()
    End Function
    Public Overridable Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        'Do nothing
    End Sub
    Public Overridable Sub Apri(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        'Do nothing
    End Sub
    Public Overridable Sub Apri(ByVal DR As IDataReader)
        'Do nothing
    End Sub

    ''' <summary>
    ''' Per involucri verticali (quindi con comp. ponte termico) apre i dati con orientamento
    ''' </summary>
    ''' <param name="cnn">Connessione a OleDb</param>
    ''' <param name="ID">IID dell'involucro</param>
    ''' <remarks></remarks>
    Public Overridable Sub ApriOrient(ByVal cnn As OleDbConnection, ByVal ID As Integer)
    End Sub
    ''' <summary>
    ''' Per involucri verticali (quindi con comp. ponte termico) apre i dati con orientamento
    ''' </summary>
    ''' <param name="cnn">Connessione a SQLite</param>
    ''' <param name="ID">IID dell'involucro</param>
    ''' <remarks></remarks>
    Public Overridable Sub ApriOrient(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
    End Sub
    Public Overridable Sub ApriOrient(ByVal DR As IDataReader)
    End Sub
    ''' <summary>
    ''' Apri i dati della parete senza Orientamento
    ''' </summary>
    ''' <param name="cnn">Connessione a OleDb</param>
    ''' <param name="tabella">Tabella</param>
    ''' <param name="tabellaMat">Tabella Materiali collegata tramite IDmat</param>
    ''' <param name="ID">Campo Identity del database contenete la chiave primaria</param>
    ''' <remarks></remarks>
    Public Overridable Sub Apri(ByVal cnn As OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, IDpar As Integer, Optional ByVal ct As String = "")
        'Do nothing
    End Sub
    Public Overridable Sub Apri(ByVal cnn As SQLiteConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, IDpar As Integer, Optional ByVal ct As String = "")
        'Do nothing
    End Sub

    Public Overridable Sub Salva(cnn As SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
        'Do nothing
    End Sub
    Public Overridable Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        'Do nothing
    End Sub
    Public Overridable Sub Salva(ByVal cnn As SQLiteConnection, ID As Integer)
        'Do nothing
    End Sub
    Public Overridable Sub Salva(ByVal cnn As OleDbConnection, ByVal IDzona As Integer, ByVal IDstrutt As Integer, ByVal IDfin As Integer, ByVal IDprog As Integer)
        'Do nothing
    End Sub
    ''' <summary>
    ''' Salva i dati del'elemento di terra nel database.
    ''' Includi orientamento
    ''' </summary>
    ''' <param name="cnn">DB connection</param>
    ''' <param name="ID">ID della parete</param>
    ''' <remarks></remarks>
    Public Overridable Sub SalvaOrient(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        'Do nothing
    End Sub
    Public Overridable Sub SalvaOrient(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        'Do nothing
    End Sub
    Public Overridable Sub Salva(ByVal cnn As OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, IDpar As Integer)
        'Do nothing
    End Sub
    Public Overridable Sub Salva(ByVal cnn As SQLiteConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, IDpar As Integer)
        'Do nothing
    End Sub
    ''' <summary>
    ''' Elimina
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub Elimina(ByVal cnn As SQLiteConnection, ByVal ID As Integer, Optional ByVal tabella As String = "", Optional ByVal sPrimaryKey As String = "")
        'Do nothing
    End Sub
    ''' <summary>
    ''' No-op here; ClsElemTerra.Salva relies on its override to create the missing table.
    ''' </summary>
    Public Overridable Sub CreaTabella(cnn As SQLiteConnection, Optional tabella As String = "")
    End Sub

End Class
