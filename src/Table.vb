' Windows Forms window class whose constructor builds the designer controls and whose Dispose
' releases them. Its fields hold game state: fixed-size card arrays, per-player Boolean flags,
' counters and meld labels.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the designer controls, so any setup that touches those controls must come after this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not from a finalizer, and this
            ' step is skipped if no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still released even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private StartPoint As Point
    Private Const LayingOffMsg As String = " is Laying Off  "
    Private Const SetLabelE As String = "Set-E"
    Private Const SetLabelN As String = "Set-N"
    Private Const SetLabelW As String = "Set-W"
    Private Const SetLabelP As String = "Set-P"
    Private Const RunLabelE As String = "Run-E"
    Private Const RunLabelN As String = "Run-N"
    Private Const RunLabelW As String = "Run-W"
    Private Const RunLabelP As String = "Run-P"
    Private FCard(3, 3), SCard(3, 3), TCard(3, 3), LCard(3, 3),
         FirstPcard, SecondPcard, ThirdPcard, FourthPcard As Integer
    Private CardTaken As Boolean
    Private Card As PictureBox
    Private ContractMade(3) As Boolean
    Private DiscardTaken As Integer
    Friend Done As Boolean
    Private DCLeft As Integer
    ''' <summary>
    ''' Visual Basic bounds are inclusive, so this holds 108 entries, indexes 0 through 107.
    ''' </summary>
    Private DCard(107) As Integer
    Private Deals(3) As Boolean
    ''' <summary>
    ''' Declared 5 by 5, indexes 0 through 4 in each dimension, unlike the four-entry arrays nearby.
    ''' </summary>
    Private HasRun(4, 4) As Boolean
    Private JokerPlacedMeld(12) As Boolean
    Private JustContracted(3) As Boolean
    Private LblMeld As Label
    Private MeldLbl(12) As Label
    Private MayIDone As Boolean
    Private NCH(3) As Integer
    Private NCD, NCS As Integer        'Cards Left in Discard and Stock
    Private OldLeft, OldTop As Integer
    Private PBotsDiscarded(3) As Boolean
    Private PlayingOff As Boolean
    Private PMelding As Boolean
    Private Replenished As Integer
    Private SortSuits As Boolean
    Private Turn(3) As Boolean
    Private TotalPoints(3) As Integer
    Private WhichMeld1, WhichMeld2, WhichMeld3 As Integer
End Class
