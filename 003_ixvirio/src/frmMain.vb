Imports System.Runtime.InteropServices
Imports MidiServices
Imports System.Threading
Imports System.IO.Ports
Imports System.Xml.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "       Global Variables        "

    Private _isPopulating As Boolean
    ''' <summary>
    ''' A field declared with Dim at class level, as here and for buttonId, _delay, _dragging and
    ''' FileList, is Private.
    ''' </summary>
    Dim isMouseDown As Boolean
    Private _syxqueue As List(Of MidiMsg)
    Private _notequeue As List(Of MidiMsg)
    Private _currentSyxItem As Integer
    Dim buttonId As Integer
    Dim _delay As Integer
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so handlers of these four timers do not run on the form's UI thread.
    ''' </summary>
    Private _tmr As Timers.Timer
    Private _vtmr As Timers.Timer
    Private _captiontimer As Timers.Timer
    Private _notetmr As Timers.Timer
    Private Scenex() As Patch
    Public _editPatch As ixvirio.Patch
    Private BNK As Bank
    Private _volumes() As Int32
    Private _stopPopulation As Boolean
    Private SyxReceived As Boolean
    Private SourceButton As Integer
    Private _currentLoadedBank As String
    Private _DragDroppatch As Patch
    Private dragdropmode As EDITMODE
    Private bulkcounter As Integer
    Private DumpMode As Boolean
    Private bufferMode As Boolean
    Private editorMode As Boolean
    Private inRequestMode As Boolean
    Private inExtRequestMode As Boolean

#End Region

    Private MultiMode As MultiEditModes

    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached, so raising it needs no
    ''' null check.
    ''' </summary>
    Public Event ExternalMessage As ExternalMessageEventHandler

    Private Browsings As List(Of Patch)
    Dim _dragging As Boolean
    Private subMenu As ToolStripDropDown
    Dim FileList As IEnumerable(Of String)
    Private loaded As Boolean
    Private _currentMap As String
    Private useAdvancedRandomizer As Boolean

    Private Operation As EDITMODE

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new item to any of them moves the form's
    ''' Handles-clause handlers to that new item.
    ''' </summary>
    Friend WithEvents PreInitialzePatchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoTuneOscilllatorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OSCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EGAmpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EGFilterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VCFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VCAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LFOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GLIDEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MODMATRIXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PITCHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveArpPatternToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuickLearnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RememberSendPerPatchVolumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UuseDPIFIXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
