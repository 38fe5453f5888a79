<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmJacks
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmJacks))
        Me.FramJoker = New System.Windows.Forms.GroupBox()
        Me.GBoxTricks = New System.Windows.Forms.GroupBox()
        Me.RBVKing = New System.Windows.Forms.RadioButton()
        Me.RBV7 = New System.Windows.Forms.RadioButton()
        Me.RBV8 = New System.Windows.Forms.RadioButton()
        Me.RBV9 = New System.Windows.Forms.RadioButton()
        Me.RBV10 = New System.Windows.Forms.RadioButton()
        Me.RBVJack = New System.Windows.Forms.RadioButton()
        Me.RBVQueen = New System.Windows.Forms.RadioButton()
        Me.RBV6 = New System.Windows.Forms.RadioButton()
        Me.RBV5 = New System.Windows.Forms.RadioButton()
        Me.RBV4 = New System.Windows.Forms.RadioButton()
        Me.RBV3 = New System.Windows.Forms.RadioButton()
        Me.RBV2 = New System.Windows.Forms.RadioButton()
        Me.RBVAce = New System.Windows.Forms.RadioButton()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.CmdJoker = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBNoSuit = New System.Windows.Forms.RadioButton()
        Me.RBHearts = New System.Windows.Forms.RadioButton()
        Me.RBSpades = New System.Windows.Forms.RadioButton()
        Me.RBClubs = New System.Windows.Forms.RadioButton()
        Me.RBDiamonds = New System.Windows.Forms.RadioButton()
        Me.FramJoker.SuspendLayout()
        Me.GBoxTricks.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FramJoker
        '
        Me.FramJoker.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FramJoker.Controls.Add(Me.GBoxTricks)
        Me.FramJoker.Controls.Add(Me.CmdCancel)
        Me.FramJoker.Controls.Add(Me.CmdJoker)
        Me.FramJoker.Controls.Add(Me.GroupBox1)
        Me.FramJoker.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.FramJoker.Location = New System.Drawing.Point(12, 12)
        Me.FramJoker.Name = "FramJoker"
        Me.FramJoker.Size = New System.Drawing.Size(285, 325)
        Me.FramJoker.TabIndex = 401
        Me.FramJoker.TabStop = False
        Me.FramJoker.Text = "Choose your suit and value for Joker"
        '
        'GBoxTricks
        '
        Me.GBoxTricks.Controls.Add(Me.RBVKing)
        Me.GBoxTricks.Controls.Add(Me.RBV7)
        Me.GBoxTricks.Controls.Add(Me.RBV8)
        Me.GBoxTricks.Controls.Add(Me.RBV9)
        Me.GBoxTricks.Controls.Add(Me.RBV10)
        Me.GBoxTricks.Controls.Add(Me.RBVJack)
        Me.GBoxTricks.Controls.Add(Me.RBVQueen)
        Me.GBoxTricks.Controls.Add(Me.RBV6)
        Me.GBoxTricks.Controls.Add(Me.RBV5)
        Me.GBoxTricks.Controls.Add(Me.RBV4)
        Me.GBoxTricks.Controls.Add(Me.RBV3)
        Me.GBoxTricks.Controls.Add(Me.RBV2)
        Me.GBoxTricks.Controls.Add(Me.RBVAce)
        Me.GBoxTricks.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.GBoxTricks.Location = New System.Drawing.Point(15, 21)
        Me.GBoxTricks.Name = "GBoxTricks"
        Me.GBoxTricks.Size = New System.Drawing.Size(245, 148)
        Me.GBoxTricks.TabIndex = 5
        Me.GBoxTricks.TabStop = False
        Me.GBoxTricks.Text = "Click card value"
        '
        'RBVKing
        '
        Me.RBVKing.AutoSize = True
        Me.RBVKing.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBVKing.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBVKing.Location = New System.Drawing.Point(83, 119)
        Me.RBVKing.Name = "RBVKing"
        Me.RBVKing.Size = New System.Drawing.Size(52, 19)
        Me.RBVKing.TabIndex = 1
        Me.RBVKing.TabStop = True
        Me.RBVKing.Text = "King"
        Me.RBVKing.UseVisualStyleBackColor = True
        '
        'RBV7
        '
        Me.RBV7.AutoSize = True
        Me.RBV7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV7.Location = New System.Drawing.Point(7, 71)
        Me.RBV7.Name = "RBV7"
        Me.RBV7.Size = New System.Drawing.Size(60, 19)
        Me.RBV7.TabIndex = 0
        Me.RBV7.TabStop = True
        Me.RBV7.Text = "Seven "
        Me.RBV7.UseVisualStyleBackColor = True
        '
        'RBV8
        '
        Me.RBV8.AutoSize = True
        Me.RBV8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV8.Location = New System.Drawing.Point(83, 71)
        Me.RBV8.Name = "RBV8"
        Me.RBV8.Size = New System.Drawing.Size(57, 19)
        Me.RBV8.TabIndex = 0
        Me.RBV8.TabStop = True
        Me.RBV8.Text = "Eight "
        Me.RBV8.UseVisualStyleBackColor = True
        '
        'RBV9
        '
        Me.RBV9.AutoSize = True
        Me.RBV9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV9.Location = New System.Drawing.Point(144, 71)
        Me.RBV9.Name = "RBV9"
        Me.RBV9.Size = New System.Drawing.Size(54, 19)
        Me.RBV9.TabIndex = 0
        Me.RBV9.TabStop = True
        Me.RBV9.Text = "Nine "
        Me.RBV9.UseVisualStyleBackColor = True
        '
        'RBV10
        '
        Me.RBV10.AutoSize = True
        Me.RBV10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV10.Location = New System.Drawing.Point(7, 94)
        Me.RBV10.Name = "RBV10"
        Me.RBV10.Size = New System.Drawing.Size(48, 19)
        Me.RBV10.TabIndex = 0
        Me.RBV10.TabStop = True
        Me.RBV10.Text = "Ten "
        Me.RBV10.UseVisualStyleBackColor = True
        '
        'RBVJack
        '
        Me.RBVJack.AutoSize = True
        Me.RBVJack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBVJack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBVJack.Location = New System.Drawing.Point(83, 94)
        Me.RBVJack.Name = "RBVJack"
        Me.RBVJack.Size = New System.Drawing.Size(52, 19)
        Me.RBVJack.TabIndex = 0
        Me.RBVJack.TabStop = True
        Me.RBVJack.Text = "Jack"
        Me.RBVJack.UseVisualStyleBackColor = True
        '
        'RBVQueen
        '
        Me.RBVQueen.AutoSize = True
        Me.RBVQueen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBVQueen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBVQueen.Location = New System.Drawing.Point(144, 97)
        Me.RBVQueen.Name = "RBVQueen"
        Me.RBVQueen.Size = New System.Drawing.Size(61, 19)
        Me.RBVQueen.TabIndex = 0
        Me.RBVQueen.TabStop = True
        Me.RBVQueen.Text = "Queen"
        Me.RBVQueen.UseVisualStyleBackColor = True
        '
        'RBV6
        '
        Me.RBV6.AutoSize = True
        Me.RBV6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV6.Location = New System.Drawing.Point(144, 46)
        Me.RBV6.Name = "RBV6"
        Me.RBV6.Size = New System.Drawing.Size(46, 19)
        Me.RBV6.TabIndex = 0
        Me.RBV6.TabStop = True
        Me.RBV6.Text = "Six "
        Me.RBV6.UseVisualStyleBackColor = True
        '
        'RBV5
        '
        Me.RBV5.AutoSize = True
        Me.RBV5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV5.Location = New System.Drawing.Point(83, 46)
        Me.RBV5.Name = "RBV5"
        Me.RBV5.Size = New System.Drawing.Size(50, 19)
        Me.RBV5.TabIndex = 0
        Me.RBV5.TabStop = True
        Me.RBV5.Text = "Five "
        Me.RBV5.UseVisualStyleBackColor = True
        '
        'RBV4
        '
        Me.RBV4.AutoSize = True
        Me.RBV4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV4.Location = New System.Drawing.Point(7, 46)
        Me.RBV4.Name = "RBV4"
        Me.RBV4.Size = New System.Drawing.Size(54, 19)
        Me.RBV4.TabIndex = 0
        Me.RBV4.TabStop = True
        Me.RBV4.Text = "Four "
        Me.RBV4.UseVisualStyleBackColor = True
        '
        'RBV3
        '
        Me.RBV3.AutoSize = True
        Me.RBV3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV3.Location = New System.Drawing.Point(144, 21)
        Me.RBV3.Name = "RBV3"
        Me.RBV3.Size = New System.Drawing.Size(61, 19)
        Me.RBV3.TabIndex = 0
        Me.RBV3.TabStop = True
        Me.RBV3.Text = "Three "
        Me.RBV3.UseVisualStyleBackColor = True
        '
        'RBV2
        '
        Me.RBV2.AutoSize = True
        Me.RBV2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV2.Location = New System.Drawing.Point(83, 21)
        Me.RBV2.Name = "RBV2"
        Me.RBV2.Size = New System.Drawing.Size(49, 19)
        Me.RBV2.TabIndex = 0
        Me.RBV2.TabStop = True
        Me.RBV2.Text = "Two "
        Me.RBV2.UseVisualStyleBackColor = True
        '
        'RBVAce
        '
        Me.RBVAce.AutoSize = True
        Me.RBVAce.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBVAce.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBVAce.Location = New System.Drawing.Point(7, 21)
        Me.RBVAce.Name = "RBVAce"
        Me.RBVAce.Size = New System.Drawing.Size(46, 19)
        Me.RBVAce.TabIndex = 0
        Me.RBVAce.TabStop = True
        Me.RBVAce.Text = "Ace"
        Me.RBVAce.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.Color.Gold
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdCancel.Location = New System.Drawing.Point(43, 290)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(87, 23)
        Me.CmdCancel.TabIndex = 8
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdJoker
        '
        Me.CmdJoker.BackColor = System.Drawing.Color.Gold
        Me.CmdJoker.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdJoker.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdJoker.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdJoker.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdJoker.Location = New System.Drawing.Point(160, 290)
        Me.CmdJoker.Name = "CmdJoker"
        Me.CmdJoker.Size = New System.Drawing.Size(87, 23)
        Me.CmdJoker.TabIndex = 7
        Me.CmdJoker.Text = "O.K"
        Me.CmdJoker.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBNoSuit)
        Me.GroupBox1.Controls.Add(Me.RBHearts)
        Me.GroupBox1.Controls.Add(Me.RBSpades)
        Me.GroupBox1.Controls.Add(Me.RBClubs)
        Me.GroupBox1.Controls.Add(Me.RBDiamonds)
        Me.GroupBox1.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 175)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(245, 109)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Click suit for Runs"
        '
        'RBNoSuit
        '
        Me.RBNoSuit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBNoSuit.Font = New System.Drawing.Font("Times New Roman", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.RBNoSuit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBNoSuit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBNoSuit.Location = New System.Drawing.Point(4, 73)
        Me.RBNoSuit.Name = "RBNoSuit"
        Me.RBNoSuit.Size = New System.Drawing.Size(235, 30)
        Me.RBNoSuit.TabIndex = 1
        Me.RBNoSuit.TabStop = True
        Me.RBNoSuit.Text = "NO SUIT - for Joker in Set only"
        Me.RBNoSuit.UseVisualStyleBackColor = True
        '
        'RBHearts
        '
        Me.RBHearts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBHearts.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBHearts.Image = CType(resources.GetObject("RBHearts.Image"), System.Drawing.Image)
        Me.RBHearts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBHearts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBHearts.Location = New System.Drawing.Point(7, 46)
        Me.RBHearts.Name = "RBHearts"
        Me.RBHearts.Size = New System.Drawing.Size(117, 19)
        Me.RBHearts.TabIndex = 0
        Me.RBHearts.TabStop = True
        Me.RBHearts.Text = "Hearts"
        Me.RBHearts.UseVisualStyleBackColor = True
        '
        'RBSpades
        '
        Me.RBSpades.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBSpades.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBSpades.Image = CType(resources.GetObject("RBSpades.Image"), System.Drawing.Image)
        Me.RBSpades.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBSpades.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBSpades.Location = New System.Drawing.Point(131, 46)
        Me.RBSpades.Name = "RBSpades"
        Me.RBSpades.Size = New System.Drawing.Size(101, 19)
        Me.RBSpades.TabIndex = 0
        Me.RBSpades.TabStop = True
        Me.RBSpades.Text = "Spades"
        Me.RBSpades.UseVisualStyleBackColor = True
        '
        'RBClubs
        '
        Me.RBClubs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBClubs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBClubs.Image = CType(resources.GetObject("RBClubs.Image"), System.Drawing.Image)
        Me.RBClubs.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBClubs.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBClubs.Location = New System.Drawing.Point(131, 21)
        Me.RBClubs.Name = "RBClubs"
        Me.RBClubs.Size = New System.Drawing.Size(101, 19)
        Me.RBClubs.TabIndex = 0
        Me.RBClubs.TabStop = True
        Me.RBClubs.Text = "Clubs"
        Me.RBClubs.UseVisualStyleBackColor = True
        '
        'RBDiamonds
        '
        Me.RBDiamonds.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RBDiamonds.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBDiamonds.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBDiamonds.Image = CType(resources.GetObject("RBDiamonds.Image"), System.Drawing.Image)
        Me.RBDiamonds.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBDiamonds.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBDiamonds.Location = New System.Drawing.Point(7, 21)
        Me.RBDiamonds.Name = "RBDiamonds"
        Me.RBDiamonds.Size = New System.Drawing.Size(117, 19)
        Me.RBDiamonds.TabIndex = 0
        Me.RBDiamonds.TabStop = True
        Me.RBDiamonds.Text = "Diamonds"
        Me.RBDiamonds.UseVisualStyleBackColor = True
        '
        'FrmJacks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(310, 354)
        Me.Controls.Add(Me.FramJoker)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmJacks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FramJoker.ResumeLayout(False)
        Me.GBoxTricks.ResumeLayout(False)
        Me.GBoxTricks.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FramJoker As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxTricks As System.Windows.Forms.GroupBox
    Friend WithEvents RBVKing As System.Windows.Forms.RadioButton
    Friend WithEvents RBV7 As System.Windows.Forms.RadioButton
    Friend WithEvents RBV8 As System.Windows.Forms.RadioButton
    Friend WithEvents RBV9 As System.Windows.Forms.RadioButton
    Friend WithEvents RBV10 As System.Windows.Forms.RadioButton
    Friend WithEvents RBVJack As System.Windows.Forms.RadioButton
    Friend WithEvents RBVQueen As System.Windows.Forms.RadioButton
    Friend WithEvents RBV6 As System.Windows.Forms.RadioButton
    Friend WithEvents RBV5 As System.Windows.Forms.RadioButton
    Friend WithEvents RBV4 As System.Windows.Forms.RadioButton
    Friend WithEvents RBV3 As System.Windows.Forms.RadioButton
    Friend WithEvents RBV2 As System.Windows.Forms.RadioButton
    Friend WithEvents RBVAce As System.Windows.Forms.RadioButton
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents CmdJoker As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBNoSuit As System.Windows.Forms.RadioButton
    Friend WithEvents RBHearts As System.Windows.Forms.RadioButton
    Friend WithEvents RBSpades As System.Windows.Forms.RadioButton
    Friend WithEvents RBClubs As System.Windows.Forms.RadioButton
    Friend WithEvents RBDiamonds As System.Windows.Forms.RadioButton
End Class
