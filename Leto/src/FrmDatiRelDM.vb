' Declares the controls of a Windows Forms form for the report data: NumericUpDown counters with
' their labels, text boxes for the declarant's name, registration and obligations text, group
' boxes, panels and a button, plus fields for an attachment count, a unit ID and a ClsDatiRel
' object.
Option Explicit On

Imports Leto.OpereCompensative
Imports MigraDoc.DocumentObjectModel.Tables
Imports System.Data.SQLite
Imports System.ComponentModel
Imports Leto.Tabelle
Imports System.Windows.Forms
Imports Newtonsoft.Json

''' <summary>
'''   form per l'inserimento dei dati della relazione
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmDatiRelDM
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets methods with Handles clauses receive these controls' events, and lets
    ''' code in the same assembly reach the controls.
    ''' </summary>
    Friend WithEvents Label79 As Label
    Friend WithEvents lblNrTabOpa As Label
    ''' <summary>
    ''' Each counter, such as nrTabOpa, sits beside a label whose name has the same suffix, here
    ''' lblNrTabOpa.
    ''' </summary>
    Friend WithEvents nrTabOpa As NumericUpDown
    Friend WithEvents Label77 As Label
    Friend WithEvents lblNrSchemi As Label
    Friend WithEvents nrSchemi As NumericUpDown
    Friend WithEvents Label75 As Label
    Friend WithEvents lblNrGraf As Label
    Friend WithEvents nrGraf As NumericUpDown
    Friend WithEvents Label73 As Label
    Friend WithEvents lblNrProsp As Label
    Friend WithEvents nrProsp As NumericUpDown
    Friend WithEvents Label72 As Label
    Friend WithEvents lblNrPiante As Label
    Friend WithEvents nrPiante As NumericUpDown
    Friend WithEvents txbObblighiNorma As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents GroupBox19 As GroupBox
    Friend WithEvents Label57 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents nrSchede As NumericUpDown
    Friend WithEvents txbDichIscr As TextBox
    Friend WithEvents Label62 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents txbDichNome As TextBox
    Friend WithEvents GroupBox20 As GroupBox
    Friend WithEvents pnlAll12 As Panel
    Friend WithEvents pnlAll13 As Panel
    Friend WithEvents pnlAll1 As Panel
    Friend WithEvents BtnRelEmilia As Button

    ''' <summary> numero di allegati inseriti nel db </summary>
    Public nrAll As Byte
    ''' <summary> nror corrispondente al flag ID dell'unità immobiliare </summary>
    Public IDui As Byte
    ''' <summary>
    ''' This field is Private, unlike nrAll and IDui, which are Public Byte fields and so can hold
    ''' only 0 to 255.
    ''' </summary>
    Private datiRel As ClsDatiRel

End Class
