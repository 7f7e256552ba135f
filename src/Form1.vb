' Holds the form's editing state: the lists of termini, bus stops and routes, the reference string
' lists, the file details, the modifier-key flags and the last-used indices, alongside the
' designer's disposal logic and controls.
Imports System.Collections.Generic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run when the form is constructed, before InitializeComponent, so Version
    ''' takes Splash.Version's value at that moment.
    ''' </summary>
    Public Version As String = Splash.Version
    Dim ControlPressed As Boolean = False
    Dim ShiftPressed As Boolean = False
    Dim AVStopIndex As Integer

    Public Termini As New List(Of Terminus)
    Public BusStops As New List(Of Busstop)
    Public Routes As New List(Of Route)

    Public FileOpened As Boolean
    Public HOFName As String
    Public HOFPath As String
    Public TemplateFile As String
    Public ServiceTrip As String
    Public ReferenceTerminusList As New List(Of StringValue)
    Public ReferenceBusstopList As New List(Of StringValue)
    Public ChangedSinceSaving As Boolean = False

    Dim LastTerminiIndex As Integer
    Dim LastStopIndex As Integer
    Dim LastRouteIndex As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures MyBase.Dispose still runs even if disposing the components throws.
        Try
            ' The components container is disposed only when it was assigned and disposing is
            ' True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ShowTipOnFieldsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
