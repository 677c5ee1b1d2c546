#Region "INCLUDES"
Imports System.IO
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Threading
Imports System.Data.SqlClient

Imports System.Windows.Media.Media3D

Imports Petzold.Media3D

Imports Bratemex.MyControls

Imports System.Drawing.Drawing2D


Imports Bratemex.Services


Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Paragraph

Imports System.Security.Principal

#End Region


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region "SUBS"

    ''' <summary>
    ''' Like the other fields in this region, ChildNumber is a public field rather than a property,
    ''' so any code holding the form can change it without the form being told.
    ''' </summary>
    Public ChildNumber As Integer
    ''' <summary>
    ''' U and the other Double fields start at 0.0, which cannot be told apart from a computed zero.
    ''' </summary>
    Public U As Double

    Public L2D As PseudoVector3D

    Public fRsi As Double

    Public ny As Double
    Public Psihod As Double
    Public FaktorTeplotnihoUtlumu_f As Double


    Public perioda As Double

    Public OutputWindow1 As OutputWindow

#End Region

    ''' <summary>
    ''' Nothing until assigned; being private, only code in this class can set or replace the form
    ''' it refers to.
    ''' </summary>
    Private frmParametryVypoctu1 As frmParametryVypoctu

    ''' <summary>
    ''' DirectoryInfo caches what it reads about the folder, so Exists and similar values can be
    ''' stale after the folder changes until Refresh is called.
    ''' </summary>
    Private _projektDirectory As System.IO.DirectoryInfo

    ''' <summary>
    ''' Both flags start False until set.
    ''' </summary>
    Private _IsCalculating As Boolean

    Private _bUlohaJeVypoctena As Boolean

    ''' <summary>
    ''' Collection has no locking of its own. If this thread writes CollLokality, other threads must
    ''' wait for it to finish before reading.
    ''' </summary>
    Private FillCollLokalityThread As Thread
    ''' <summary>
    ''' A reference type, so Nothing until assigned; code must check for that before reading or
    ''' indexing it.
    ''' </summary>
    Private CollLokality As Collection

    ''' <summary>
    ''' Container the designer code uses to gather components so they can be disposed together with
    ''' the form; it stays Nothing when no such component is created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses; assigning a new
    ''' object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtStavebniKonstrukce As Bratemex.MyControls.TextBox
    Friend WithEvents lblUOdhad As System.Windows.Forms.Label
    Friend WithEvents btnZoomResetX As System.Windows.Forms.Button
    Friend WithEvents gbRozmery As System.Windows.Forms.GroupBox
    Friend WithEvents txtRozmerZ As Bratemex.MyControls.TextBox
    Friend WithEvents Label_Z As System.Windows.Forms.Label
    Friend WithEvents txtRozmerY As Bratemex.MyControls.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRozmerX As Bratemex.MyControls.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' DoWork runs on a pool thread, so its handler must not touch the form's controls directly;
    ''' calling RunWorkerAsync while IsBusy is True throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents bgwPrint As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtStat As Bratemex.MyControls.TextBox
    Friend WithEvents txtTe_n As Bratemex.MyControls.TextBox
    Friend WithEvents dgwcolcp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPerioda As Bratemex.MyControls.TextBox
    Friend WithEvents dgwcolNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolMaterial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaThickness As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaLambda0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaRho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvacp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaMju As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaSd As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicks on image cells arrive through the grid's cell events such as CellClick, not through
    ''' an event of the column itself.
    ''' </summary>
    Friend WithEvents dgwcolEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dgwcolDown As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dgwcolUp As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dgwcolDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dgwcolBlock3DGroupVrstva As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
