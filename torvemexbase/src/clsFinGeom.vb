' Declares a class with no members, importing the MigraDoc document object model.
Imports MigraDoc.DocumentObjectModel

Public Class clsFinGeom

End Class
