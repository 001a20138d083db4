Option Strict On

Imports System.Math
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRMMain
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CHKRandomStreet As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBarHexside As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarTerrainRange As System.Windows.Forms.TrackBar
    Friend WithEvents LBLRange As System.Windows.Forms.Label
    Friend WithEvents CHK60degreeText As System.Windows.Forms.CheckBox
    Friend WithEvents CHKoneDegreeText As System.Windows.Forms.CheckBox
    Friend WithEvents CHKRandomRotationText As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBarStreet As System.Windows.Forms.TrackBar
    Friend WithEvents CHK60degreeBackground As System.Windows.Forms.CheckBox
    Friend WithEvents CHKoneDegreeBackground As System.Windows.Forms.CheckBox
    Friend WithEvents CHKRandomRotationBackground As System.Windows.Forms.CheckBox
    Friend WithEvents ShowTheManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHKShiftHexside As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBarShift As System.Windows.Forms.TrackBar
    Friend WithEvents TabText As System.Windows.Forms.TabControl
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents CMDText As System.Windows.Forms.Button
    Friend WithEvents VListViewText As vListView
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents VListViewTopText As vListView
    Friend WithEvents CMDTopText As System.Windows.Forms.Button
    Friend WithEvents TabStreet As System.Windows.Forms.TabControl
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents VListViewStreet As vListView
    Friend WithEvents VListViewStreet2 As vListView
    Friend WithEvents LBLShiftHexside As System.Windows.Forms.Label
    Friend WithEvents LBLRandomHexside As System.Windows.Forms.Label
    Friend WithEvents LBLRandomStreet As System.Windows.Forms.Label

    ''' <summary>
    ''' Both are made in FRMMain_Load.
    ''' </summary>
    Public TextFRM As FRMText
    Public EditHexgridFRM As FRMEditHexgrid

    ''' <summary>
    ''' True while a handler is at work, so the control values it changes do not start other
    ''' handlers, which return at once. Starts True until FRMMain_Load sets it False.
    ''' </summary>
    Private bOnEvent As Boolean = True ' an EVENT is active
    ''' <summary>
    ''' Starts True, and field initializers run before the constructor body, so it is already True
    ''' while InitializeComponent runs. Designer property assignments there can raise control
    ''' events, and handlers can check this flag to tell those calls apart from user actions.
    ''' </summary>
    Private bOnLoad As Boolean = True ' true only while loading
    Private sMyName As String

    ''' <summary>
    ''' InitializeComponent creates every WithEvents control, and each field stays Nothing until it
    ''' runs. Any code that touches a control must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from the finalizer, and other managed objects
        ' must not be touched. AndAlso skips the container in that case. The container is Nothing
        ' when no designer component needed one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not the container existed. The base form then releases its window handle
        ' and its child controls, so this call must stay last.
        MyBase.Dispose(disposing)
    End Sub
End Class
