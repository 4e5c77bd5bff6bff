' Declares the form's controls and private state, creates its controls in the constructor, and on
' disposal releases both the designer's component container and the Patch instance the form
' creates for itself.
Imports System.ComponentModel
Imports System.Math


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents brandom As System.Windows.Forms.Button
    Friend WithEvents arpSave As System.Windows.Forms.Button
    Friend WithEvents ArpLoad As System.Windows.Forms.Button
    Friend WithEvents arpLoader As System.Windows.Forms.Panel
    Friend WithEvents larp As System.Windows.Forms.ListView
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents cmbArps As System.Windows.Forms.ComboBox
    Friend WithEvents FlickerButton1 As ixvirio.FlickerButton
    Friend WithEvents FlickerButton2 As ixvirio.FlickerButton
    Friend WithEvents bArp As System.Windows.Forms.Button

    Private buffer() As Byte
    Private _parent As Form
    Const _left As Integer = 8
    Const _left2 As Integer = -950

    Dim ARPITEM As String = "SAVED ARPEGGIATOR PATTERNS"
    Dim defName As String = ""
    ''' <summary>
    ''' Created along with the form and released in Dispose, so the form owns this Patch for its
    ''' whole lifetime.
    ''' </summary>
    Dim P As New Patch
    Dim BeenShown As Boolean = False
    Public editDone As Boolean = False
    Dim useAdvancedRandomizer As Boolean = True
    Dim skippedKnobs As String() = {"gVolume"}
    Public loadedArp As String = ""
    Public byPasstrigger As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before any code touches the WithEvents controls, since they are
    ''' still Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The Patch is released only on an explicit dispose, and only when the component
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
                P.Dispose()

            End If
        Finally
            ' Sits in Finally so the base form is always disposed, even if freeing the components
            ' or the Patch throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
