Imports System.ComponentModel
Imports System.Math

Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form
    Dim ARPITEM As String = "SAVED ARPEGGIATOR PATTERNS"
    Dim defName As String = ""
    Dim P As New Patch
    Dim BeenShown As Boolean = False
    Public editDone As Boolean = False
    Dim useAdvancedRandomizer As Boolean = True
    ''' <summary>
    ''' Entries are control names; "gVolume" matches the knob field below.
    ''' </summary>
    Dim skippedKnobs As String() = {"gVolume"}
    Public loadedArp As String = ""
    Public byPasstrigger As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
                ' The patch is freed only while disposing with a non-null component list.
                P.Dispose()

            End If
        Finally
            ' Runs even if freeing the patch throws, so base cleanup always happens.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
