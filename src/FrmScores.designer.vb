<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmScores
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmScores))
        Me.FramScore = New System.Windows.Forms.GroupBox()
        Me.CmdSaveExit = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Button()
        Me.NextRound = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Button()
        Me.LblWhoWon = New System.Windows.Forms.Label()
        Me.LblEscoreTotal = New System.Windows.Forms.Label()
        Me.LblEscore7 = New System.Windows.Forms.Label()
        Me.LblEscore6 = New System.Windows.Forms.Label()
        Me.LblEscore5 = New System.Windows.Forms.Label()
        Me.LblEscore4 = New System.Windows.Forms.Label()
        Me.LblEscore3 = New System.Windows.Forms.Label()
        Me.LblEscore2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Button()
        Me.LblEscore1 = New System.Windows.Forms.Label()
        Me.LblEscoring = New System.Windows.Forms.Label()
        Me.LblNscoreTotal = New System.Windows.Forms.Label()
        Me.LblNscore7 = New System.Windows.Forms.Label()
        Me.LblNscore6 = New System.Windows.Forms.Label()
        Me.LblNscore5 = New System.Windows.Forms.Label()
        Me.LblNscore4 = New System.Windows.Forms.Label()
        Me.LblNscore3 = New System.Windows.Forms.Label()
        Me.LblNscore2 = New System.Windows.Forms.Label()
        Me.LblNscore1 = New System.Windows.Forms.Label()
        Me.LblNscoring = New System.Windows.Forms.Label()
        Me.LblWscoreTotal = New System.Windows.Forms.Label()
        Me.LblWscore7 = New System.Windows.Forms.Label()
        Me.LblWscore6 = New System.Windows.Forms.Label()
        Me.LblWscore5 = New System.Windows.Forms.Label()
        Me.LblWscore4 = New System.Windows.Forms.Label()
        Me.LblWscore3 = New System.Windows.Forms.Label()
        Me.LblWscore2 = New System.Windows.Forms.Label()
        Me.LblWscore1 = New System.Windows.Forms.Label()
        Me.LblWscoring = New System.Windows.Forms.Label()
        Me.LblPscoreTotal = New System.Windows.Forms.Label()
        Me.LblPscore7 = New System.Windows.Forms.Label()
        Me.LblPscore6 = New System.Windows.Forms.Label()
        Me.LblPscore5 = New System.Windows.Forms.Label()
        Me.LblPscore4 = New System.Windows.Forms.Label()
        Me.LblPscore3 = New System.Windows.Forms.Label()
        Me.LblPscore2 = New System.Windows.Forms.Label()
        Me.LblPscore1 = New System.Windows.Forms.Label()
        Me.LblPScoring = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblRnd1 = New System.Windows.Forms.Label()
        Me.FramScore.SuspendLayout()
        Me.SuspendLayout()
        '
        'FramScore
        '
        Me.FramScore.BackColor = System.Drawing.Color.Black
        Me.FramScore.Controls.Add(Me.CmdSaveExit)
        Me.FramScore.Controls.Add(Me.Label11)
        Me.FramScore.Controls.Add(Me.NextRound)
        Me.FramScore.Controls.Add(Me.Label10)
        Me.FramScore.Controls.Add(Me.LblWhoWon)
        Me.FramScore.Controls.Add(Me.LblEscoreTotal)
        Me.FramScore.Controls.Add(Me.LblEscore7)
        Me.FramScore.Controls.Add(Me.LblEscore6)
        Me.FramScore.Controls.Add(Me.LblEscore5)
        Me.FramScore.Controls.Add(Me.LblEscore4)
        Me.FramScore.Controls.Add(Me.LblEscore3)
        Me.FramScore.Controls.Add(Me.LblEscore2)
        Me.FramScore.Controls.Add(Me.Label1)
        Me.FramScore.Controls.Add(Me.LblEscore1)
        Me.FramScore.Controls.Add(Me.LblEscoring)
        Me.FramScore.Controls.Add(Me.LblNscoreTotal)
        Me.FramScore.Controls.Add(Me.LblNscore7)
        Me.FramScore.Controls.Add(Me.LblNscore6)
        Me.FramScore.Controls.Add(Me.LblNscore5)
        Me.FramScore.Controls.Add(Me.LblNscore4)
        Me.FramScore.Controls.Add(Me.LblNscore3)
        Me.FramScore.Controls.Add(Me.LblNscore2)
        Me.FramScore.Controls.Add(Me.LblNscore1)
        Me.FramScore.Controls.Add(Me.LblNscoring)
        Me.FramScore.Controls.Add(Me.LblWscoreTotal)
        Me.FramScore.Controls.Add(Me.LblWscore7)
        Me.FramScore.Controls.Add(Me.LblWscore6)
        Me.FramScore.Controls.Add(Me.LblWscore5)
        Me.FramScore.Controls.Add(Me.LblWscore4)
        Me.FramScore.Controls.Add(Me.LblWscore3)
        Me.FramScore.Controls.Add(Me.LblWscore2)
        Me.FramScore.Controls.Add(Me.LblWscore1)
        Me.FramScore.Controls.Add(Me.LblWscoring)
        Me.FramScore.Controls.Add(Me.LblPscoreTotal)
        Me.FramScore.Controls.Add(Me.LblPscore7)
        Me.FramScore.Controls.Add(Me.LblPscore6)
        Me.FramScore.Controls.Add(Me.LblPscore5)
        Me.FramScore.Controls.Add(Me.LblPscore4)
        Me.FramScore.Controls.Add(Me.LblPscore3)
        Me.FramScore.Controls.Add(Me.LblPscore2)
        Me.FramScore.Controls.Add(Me.LblPscore1)
        Me.FramScore.Controls.Add(Me.LblPScoring)
        Me.FramScore.Controls.Add(Me.Label48)
        Me.FramScore.Controls.Add(Me.Label19)
        Me.FramScore.Controls.Add(Me.Label18)
        Me.FramScore.Controls.Add(Me.Label17)
        Me.FramScore.Controls.Add(Me.Label16)
        Me.FramScore.Controls.Add(Me.Label15)
        Me.FramScore.Controls.Add(Me.Label14)
        Me.FramScore.Controls.Add(Me.LblRnd1)
        Me.FramScore.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.FramScore.ForeColor = System.Drawing.Color.White
        Me.FramScore.Location = New System.Drawing.Point(1, 2)
        Me.FramScore.Name = "FramScore"
        Me.FramScore.Size = New System.Drawing.Size(481, 371)
        Me.FramScore.TabIndex = 367
        Me.FramScore.TabStop = False
        Me.FramScore.Text = "Current Game Scores"
        '
        'CmdSaveExit
        '
        Me.CmdSaveExit.BackColor = System.Drawing.Color.MediumBlue
        Me.CmdSaveExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSaveExit.ForeColor = System.Drawing.Color.Aqua
        Me.CmdSaveExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdSaveExit.Location = New System.Drawing.Point(262, 329)
        Me.CmdSaveExit.Name = "CmdSaveExit"
        Me.CmdSaveExit.Size = New System.Drawing.Size(123, 27)
        Me.CmdSaveExit.TabIndex = 118
        Me.CmdSaveExit.Text = "Save and Exit"
        Me.CmdSaveExit.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.LightCoral
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(614, -1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 25)
        Me.Label11.TabIndex = 388
        Me.Label11.Text = "Meld11"
        Me.Label11.UseVisualStyleBackColor = False
        '
        'NextRound
        '
        Me.NextRound.BackColor = System.Drawing.Color.MediumBlue
        Me.NextRound.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextRound.ForeColor = System.Drawing.Color.Aqua
        Me.NextRound.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NextRound.Location = New System.Drawing.Point(89, 329)
        Me.NextRound.Name = "NextRound"
        Me.NextRound.Size = New System.Drawing.Size(108, 27)
        Me.NextRound.TabIndex = 117
        Me.NextRound.Text = "Next Round"
        Me.NextRound.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightCoral
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(541, -1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 25)
        Me.Label10.TabIndex = 387
        Me.Label10.Text = "Meld10"
        Me.Label10.UseVisualStyleBackColor = False
        '
        'LblWhoWon
        '
        Me.LblWhoWon.AutoSize = True
        Me.LblWhoWon.BackColor = System.Drawing.Color.SpringGreen
        Me.LblWhoWon.ForeColor = System.Drawing.Color.Black
        Me.LblWhoWon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWhoWon.Location = New System.Drawing.Point(11, 301)
        Me.LblWhoWon.Name = "LblWhoWon"
        Me.LblWhoWon.Size = New System.Drawing.Size(74, 16)
        Me.LblWhoWon.TabIndex = 116
        Me.LblWhoWon.Text = "Who won"
        '
        'LblEscoreTotal
        '
        Me.LblEscoreTotal.AutoSize = True
        Me.LblEscoreTotal.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscoreTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscoreTotal.ForeColor = System.Drawing.Color.Black
        Me.LblEscoreTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscoreTotal.Location = New System.Drawing.Point(368, 266)
        Me.LblEscoreTotal.Name = "LblEscoreTotal"
        Me.LblEscoreTotal.Size = New System.Drawing.Size(17, 16)
        Me.LblEscoreTotal.TabIndex = 115
        Me.LblEscoreTotal.Text = "0"
        '
        'LblEscore7
        '
        Me.LblEscore7.AutoSize = True
        Me.LblEscore7.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore7.ForeColor = System.Drawing.Color.Black
        Me.LblEscore7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore7.Location = New System.Drawing.Point(369, 237)
        Me.LblEscore7.Name = "LblEscore7"
        Me.LblEscore7.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore7.TabIndex = 115
        Me.LblEscore7.Text = "0"
        '
        'LblEscore6
        '
        Me.LblEscore6.AutoSize = True
        Me.LblEscore6.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore6.ForeColor = System.Drawing.Color.Black
        Me.LblEscore6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore6.Location = New System.Drawing.Point(369, 206)
        Me.LblEscore6.Name = "LblEscore6"
        Me.LblEscore6.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore6.TabIndex = 115
        Me.LblEscore6.Text = "0"
        '
        'LblEscore5
        '
        Me.LblEscore5.AutoSize = True
        Me.LblEscore5.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore5.ForeColor = System.Drawing.Color.Black
        Me.LblEscore5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore5.Location = New System.Drawing.Point(369, 175)
        Me.LblEscore5.Name = "LblEscore5"
        Me.LblEscore5.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore5.TabIndex = 115
        Me.LblEscore5.Text = "0"
        '
        'LblEscore4
        '
        Me.LblEscore4.AutoSize = True
        Me.LblEscore4.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore4.ForeColor = System.Drawing.Color.Black
        Me.LblEscore4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore4.Location = New System.Drawing.Point(369, 147)
        Me.LblEscore4.Name = "LblEscore4"
        Me.LblEscore4.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore4.TabIndex = 115
        Me.LblEscore4.Text = "0"
        '
        'LblEscore3
        '
        Me.LblEscore3.AutoSize = True
        Me.LblEscore3.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore3.ForeColor = System.Drawing.Color.Black
        Me.LblEscore3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore3.Location = New System.Drawing.Point(369, 117)
        Me.LblEscore3.Name = "LblEscore3"
        Me.LblEscore3.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore3.TabIndex = 115
        Me.LblEscore3.Text = "0"
        '
        'LblEscore2
        '
        Me.LblEscore2.AutoSize = True
        Me.LblEscore2.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore2.ForeColor = System.Drawing.Color.Black
        Me.LblEscore2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore2.Location = New System.Drawing.Point(369, 88)
        Me.LblEscore2.Name = "LblEscore2"
        Me.LblEscore2.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore2.TabIndex = 115
        Me.LblEscore2.Text = "0"
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(-116, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 25)
        Me.Label1.TabIndex = 378
        Me.Label1.Text = "Meld1"
        Me.Label1.UseVisualStyleBackColor = False
        '
        'LblEscore1
        '
        Me.LblEscore1.AutoSize = True
        Me.LblEscore1.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore1.ForeColor = System.Drawing.Color.Black
        Me.LblEscore1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore1.Location = New System.Drawing.Point(369, 63)
        Me.LblEscore1.Name = "LblEscore1"
        Me.LblEscore1.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore1.TabIndex = 115
        Me.LblEscore1.Text = "0"
        '
        'LblEscoring
        '
        Me.LblEscoring.AutoSize = True
        Me.LblEscoring.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscoring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEscoring.ForeColor = System.Drawing.Color.Black
        Me.LblEscoring.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscoring.Location = New System.Drawing.Point(371, 16)
        Me.LblEscoring.Name = "LblEscoring"
        Me.LblEscoring.Size = New System.Drawing.Size(42, 18)
        Me.LblEscoring.TabIndex = 115
        Me.LblEscoring.Text = "East"
        '
        'LblNscoreTotal
        '
        Me.LblNscoreTotal.AutoSize = True
        Me.LblNscoreTotal.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscoreTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscoreTotal.ForeColor = System.Drawing.Color.Black
        Me.LblNscoreTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscoreTotal.Location = New System.Drawing.Point(279, 266)
        Me.LblNscoreTotal.Name = "LblNscoreTotal"
        Me.LblNscoreTotal.Size = New System.Drawing.Size(17, 16)
        Me.LblNscoreTotal.TabIndex = 115
        Me.LblNscoreTotal.Text = "0"
        '
        'LblNscore7
        '
        Me.LblNscore7.AutoSize = True
        Me.LblNscore7.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore7.ForeColor = System.Drawing.Color.Black
        Me.LblNscore7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore7.Location = New System.Drawing.Point(279, 235)
        Me.LblNscore7.Name = "LblNscore7"
        Me.LblNscore7.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore7.TabIndex = 115
        Me.LblNscore7.Text = "0"
        '
        'LblNscore6
        '
        Me.LblNscore6.AutoSize = True
        Me.LblNscore6.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore6.ForeColor = System.Drawing.Color.Black
        Me.LblNscore6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore6.Location = New System.Drawing.Point(279, 206)
        Me.LblNscore6.Name = "LblNscore6"
        Me.LblNscore6.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore6.TabIndex = 115
        Me.LblNscore6.Text = "0"
        '
        'LblNscore5
        '
        Me.LblNscore5.AutoSize = True
        Me.LblNscore5.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore5.ForeColor = System.Drawing.Color.Black
        Me.LblNscore5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore5.Location = New System.Drawing.Point(279, 175)
        Me.LblNscore5.Name = "LblNscore5"
        Me.LblNscore5.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore5.TabIndex = 115
        Me.LblNscore5.Text = "0"
        '
        'LblNscore4
        '
        Me.LblNscore4.AutoSize = True
        Me.LblNscore4.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore4.ForeColor = System.Drawing.Color.Black
        Me.LblNscore4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore4.Location = New System.Drawing.Point(279, 147)
        Me.LblNscore4.Name = "LblNscore4"
        Me.LblNscore4.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore4.TabIndex = 115
        Me.LblNscore4.Text = "0"
        '
        'LblNscore3
        '
        Me.LblNscore3.AutoSize = True
        Me.LblNscore3.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore3.ForeColor = System.Drawing.Color.Black
        Me.LblNscore3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore3.Location = New System.Drawing.Point(279, 117)
        Me.LblNscore3.Name = "LblNscore3"
        Me.LblNscore3.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore3.TabIndex = 115
        Me.LblNscore3.Text = "0"
        '
        'LblNscore2
        '
        Me.LblNscore2.AutoSize = True
        Me.LblNscore2.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore2.ForeColor = System.Drawing.Color.Black
        Me.LblNscore2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore2.Location = New System.Drawing.Point(279, 88)
        Me.LblNscore2.Name = "LblNscore2"
        Me.LblNscore2.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore2.TabIndex = 115
        Me.LblNscore2.Text = "0"
        '
        'LblNscore1
        '
        Me.LblNscore1.AutoSize = True
        Me.LblNscore1.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore1.ForeColor = System.Drawing.Color.Black
        Me.LblNscore1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore1.Location = New System.Drawing.Point(279, 63)
        Me.LblNscore1.Name = "LblNscore1"
        Me.LblNscore1.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore1.TabIndex = 115
        Me.LblNscore1.Text = "0"
        '
        'LblNscoring
        '
        Me.LblNscoring.AutoSize = True
        Me.LblNscoring.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscoring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNscoring.ForeColor = System.Drawing.Color.Black
        Me.LblNscoring.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscoring.Location = New System.Drawing.Point(282, 16)
        Me.LblNscoring.Name = "LblNscoring"
        Me.LblNscoring.Size = New System.Drawing.Size(50, 18)
        Me.LblNscoring.TabIndex = 115
        Me.LblNscoring.Text = "North"
        '
        'LblWscoreTotal
        '
        Me.LblWscoreTotal.AutoSize = True
        Me.LblWscoreTotal.BackColor = System.Drawing.Color.Cyan
        Me.LblWscoreTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscoreTotal.ForeColor = System.Drawing.Color.Black
        Me.LblWscoreTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscoreTotal.Location = New System.Drawing.Point(186, 266)
        Me.LblWscoreTotal.Name = "LblWscoreTotal"
        Me.LblWscoreTotal.Size = New System.Drawing.Size(17, 16)
        Me.LblWscoreTotal.TabIndex = 115
        Me.LblWscoreTotal.Text = "0"
        '
        'LblWscore7
        '
        Me.LblWscore7.AutoSize = True
        Me.LblWscore7.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore7.ForeColor = System.Drawing.Color.Black
        Me.LblWscore7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore7.Location = New System.Drawing.Point(186, 235)
        Me.LblWscore7.Name = "LblWscore7"
        Me.LblWscore7.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore7.TabIndex = 115
        Me.LblWscore7.Text = "0"
        '
        'LblWscore6
        '
        Me.LblWscore6.AutoSize = True
        Me.LblWscore6.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore6.ForeColor = System.Drawing.Color.Black
        Me.LblWscore6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore6.Location = New System.Drawing.Point(186, 206)
        Me.LblWscore6.Name = "LblWscore6"
        Me.LblWscore6.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore6.TabIndex = 115
        Me.LblWscore6.Text = "0"
        '
        'LblWscore5
        '
        Me.LblWscore5.AutoSize = True
        Me.LblWscore5.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore5.ForeColor = System.Drawing.Color.Black
        Me.LblWscore5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore5.Location = New System.Drawing.Point(186, 175)
        Me.LblWscore5.Name = "LblWscore5"
        Me.LblWscore5.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore5.TabIndex = 115
        Me.LblWscore5.Text = "0"
        '
        'LblWscore4
        '
        Me.LblWscore4.AutoSize = True
        Me.LblWscore4.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore4.ForeColor = System.Drawing.Color.Black
        Me.LblWscore4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore4.Location = New System.Drawing.Point(186, 147)
        Me.LblWscore4.Name = "LblWscore4"
        Me.LblWscore4.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore4.TabIndex = 115
        Me.LblWscore4.Text = "0"
        '
        'LblWscore3
        '
        Me.LblWscore3.AutoSize = True
        Me.LblWscore3.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore3.ForeColor = System.Drawing.Color.Black
        Me.LblWscore3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore3.Location = New System.Drawing.Point(186, 117)
        Me.LblWscore3.Name = "LblWscore3"
        Me.LblWscore3.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore3.TabIndex = 115
        Me.LblWscore3.Text = "0"
        '
        'LblWscore2
        '
        Me.LblWscore2.AutoSize = True
        Me.LblWscore2.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore2.ForeColor = System.Drawing.Color.Black
        Me.LblWscore2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore2.Location = New System.Drawing.Point(186, 88)
        Me.LblWscore2.Name = "LblWscore2"
        Me.LblWscore2.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore2.TabIndex = 115
        Me.LblWscore2.Text = "0"
        '
        'LblWscore1
        '
        Me.LblWscore1.AutoSize = True
        Me.LblWscore1.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore1.ForeColor = System.Drawing.Color.Black
        Me.LblWscore1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore1.Location = New System.Drawing.Point(186, 61)
        Me.LblWscore1.Name = "LblWscore1"
        Me.LblWscore1.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore1.TabIndex = 115
        Me.LblWscore1.Text = "0"
        '
        'LblWscoring
        '
        Me.LblWscoring.AutoSize = True
        Me.LblWscoring.BackColor = System.Drawing.Color.Cyan
        Me.LblWscoring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWscoring.ForeColor = System.Drawing.Color.Black
        Me.LblWscoring.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscoring.Location = New System.Drawing.Point(189, 16)
        Me.LblWscoring.Name = "LblWscoring"
        Me.LblWscoring.Size = New System.Drawing.Size(47, 18)
        Me.LblWscoring.TabIndex = 115
        Me.LblWscoring.Text = "West"
        '
        'LblPscoreTotal
        '
        Me.LblPscoreTotal.AutoSize = True
        Me.LblPscoreTotal.BackColor = System.Drawing.Color.Wheat
        Me.LblPscoreTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscoreTotal.ForeColor = System.Drawing.Color.Black
        Me.LblPscoreTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscoreTotal.Location = New System.Drawing.Point(87, 266)
        Me.LblPscoreTotal.Name = "LblPscoreTotal"
        Me.LblPscoreTotal.Size = New System.Drawing.Size(17, 16)
        Me.LblPscoreTotal.TabIndex = 115
        Me.LblPscoreTotal.Text = "0"
        '
        'LblPscore7
        '
        Me.LblPscore7.AutoSize = True
        Me.LblPscore7.BackColor = System.Drawing.Color.Wheat
        Me.LblPscore7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore7.ForeColor = System.Drawing.Color.Black
        Me.LblPscore7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore7.Location = New System.Drawing.Point(87, 235)
        Me.LblPscore7.Name = "LblPscore7"
        Me.LblPscore7.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore7.TabIndex = 115
        Me.LblPscore7.Text = "0"
        '
        'LblPscore6
        '
        Me.LblPscore6.AutoSize = True
        Me.LblPscore6.BackColor = System.Drawing.Color.Wheat
        Me.LblPscore6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore6.ForeColor = System.Drawing.Color.Black
        Me.LblPscore6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore6.Location = New System.Drawing.Point(87, 206)
        Me.LblPscore6.Name = "LblPscore6"
        Me.LblPscore6.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore6.TabIndex = 115
        Me.LblPscore6.Text = "0"
        '
        'LblPscore5
        '
        Me.LblPscore5.AutoSize = True
        Me.LblPscore5.BackColor = System.Drawing.Color.Wheat
        Me.LblPscore5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore5.ForeColor = System.Drawing.Color.Black
        Me.LblPscore5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore5.Location = New System.Drawing.Point(87, 175)
        Me.LblPscore5.Name = "LblPscore5"
        Me.LblPscore5.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore5.TabIndex = 115
        Me.LblPscore5.Text = "0"
        '
        'LblPscore4
        '
        Me.LblPscore4.AutoSize = True
        Me.LblPscore4.BackColor = System.Drawing.Color.Wheat
        Me.LblPscore4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore4.ForeColor = System.Drawing.Color.Black
        Me.LblPscore4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore4.Location = New System.Drawing.Point(87, 147)
        Me.LblPscore4.Name = "LblPscore4"
        Me.LblPscore4.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore4.TabIndex = 115
        Me.LblPscore4.Text = "0"
        '
        'LblPscore3
        '
        Me.LblPscore3.AutoSize = True
        Me.LblPscore3.BackColor = System.Drawing.Color.Wheat
        Me.LblPscore3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore3.ForeColor = System.Drawing.Color.Black
        Me.LblPscore3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore3.Location = New System.Drawing.Point(87, 117)
        Me.LblPscore3.Name = "LblPscore3"
        Me.LblPscore3.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore3.TabIndex = 115
        Me.LblPscore3.Text = "0"
        '
        'LblPscore2
        '
        Me.LblPscore2.AutoSize = True
        Me.LblPscore2.BackColor = System.Drawing.Color.Wheat
        Me.LblPscore2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore2.ForeColor = System.Drawing.Color.Black
        Me.LblPscore2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore2.Location = New System.Drawing.Point(87, 88)
        Me.LblPscore2.Name = "LblPscore2"
        Me.LblPscore2.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore2.TabIndex = 115
        Me.LblPscore2.Text = "0"
        '
        'LblPscore1
        '
        Me.LblPscore1.AutoSize = True
        Me.LblPscore1.BackColor = System.Drawing.Color.Wheat
        Me.LblPscore1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore1.ForeColor = System.Drawing.Color.Black
        Me.LblPscore1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore1.Location = New System.Drawing.Point(89, 63)
        Me.LblPscore1.Name = "LblPscore1"
        Me.LblPscore1.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore1.TabIndex = 115
        Me.LblPscore1.Text = "0"
        '
        'LblPScoring
        '
        Me.LblPScoring.AutoSize = True
        Me.LblPScoring.BackColor = System.Drawing.Color.Wheat
        Me.LblPScoring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPScoring.ForeColor = System.Drawing.Color.Black
        Me.LblPScoring.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPScoring.Location = New System.Drawing.Point(89, 19)
        Me.LblPScoring.Name = "LblPScoring"
        Me.LblPScoring.Size = New System.Drawing.Size(56, 18)
        Me.LblPScoring.TabIndex = 115
        Me.LblPScoring.Text = "Player"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Red
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label48.Location = New System.Drawing.Point(11, 266)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(55, 18)
        Me.Label48.TabIndex = 115
        Me.Label48.Text = "TOTAL"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.ForeColor = System.Drawing.Color.Chartreuse
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(11, 235)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 18)
        Me.Label19.TabIndex = 115
        Me.Label19.Text = "Round 7"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.ForeColor = System.Drawing.Color.Chartreuse
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(11, 206)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 18)
        Me.Label18.TabIndex = 115
        Me.Label18.Text = "Round 6"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.ForeColor = System.Drawing.Color.Chartreuse
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(11, 175)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 18)
        Me.Label17.TabIndex = 115
        Me.Label17.Text = "Round 5"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.ForeColor = System.Drawing.Color.Chartreuse
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(11, 147)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 18)
        Me.Label16.TabIndex = 115
        Me.Label16.Text = "Round 4"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.ForeColor = System.Drawing.Color.Chartreuse
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(11, 117)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 18)
        Me.Label15.TabIndex = 115
        Me.Label15.Text = "Round 3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.ForeColor = System.Drawing.Color.Chartreuse
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(11, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 18)
        Me.Label14.TabIndex = 115
        Me.Label14.Text = "Round 2"
        '
        'LblRnd1
        '
        Me.LblRnd1.AutoSize = True
        Me.LblRnd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRnd1.ForeColor = System.Drawing.Color.Chartreuse
        Me.LblRnd1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblRnd1.Location = New System.Drawing.Point(11, 59)
        Me.LblRnd1.Name = "LblRnd1"
        Me.LblRnd1.Size = New System.Drawing.Size(72, 18)
        Me.LblRnd1.TabIndex = 115
        Me.LblRnd1.Text = "Round 1 "
        '
        'FrmScores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 370)
        Me.ControlBox = False
        Me.Controls.Add(Me.FramScore)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmScores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Showing Penalty Points in Hand"
        Me.FramScore.ResumeLayout(False)
        Me.FramScore.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FramScore As System.Windows.Forms.GroupBox
    Friend WithEvents CmdSaveExit As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Button
    Friend WithEvents NextRound As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Button
    Friend WithEvents LblWhoWon As System.Windows.Forms.Label
    Friend WithEvents LblEscoreTotal As System.Windows.Forms.Label
    Friend WithEvents LblEscore7 As System.Windows.Forms.Label
    Friend WithEvents LblEscore6 As System.Windows.Forms.Label
    Friend WithEvents LblEscore5 As System.Windows.Forms.Label
    Friend WithEvents LblEscore4 As System.Windows.Forms.Label
    Friend WithEvents LblEscore3 As System.Windows.Forms.Label
    Friend WithEvents LblEscore2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Button
    Friend WithEvents LblEscore1 As System.Windows.Forms.Label
    Friend WithEvents LblEscoring As System.Windows.Forms.Label
    Friend WithEvents LblNscoreTotal As System.Windows.Forms.Label
    Friend WithEvents LblNscore7 As System.Windows.Forms.Label
    Friend WithEvents LblNscore6 As System.Windows.Forms.Label
    Friend WithEvents LblNscore5 As System.Windows.Forms.Label
    Friend WithEvents LblNscore4 As System.Windows.Forms.Label
    Friend WithEvents LblNscore3 As System.Windows.Forms.Label
    Friend WithEvents LblNscore2 As System.Windows.Forms.Label
    Friend WithEvents LblNscore1 As System.Windows.Forms.Label
    Friend WithEvents LblNscoring As System.Windows.Forms.Label
    Friend WithEvents LblWscoreTotal As System.Windows.Forms.Label
    Friend WithEvents LblWscore7 As System.Windows.Forms.Label
    Friend WithEvents LblWscore6 As System.Windows.Forms.Label
    Friend WithEvents LblWscore5 As System.Windows.Forms.Label
    Friend WithEvents LblWscore4 As System.Windows.Forms.Label
    Friend WithEvents LblWscore3 As System.Windows.Forms.Label
    Friend WithEvents LblWscore2 As System.Windows.Forms.Label
    Friend WithEvents LblWscore1 As System.Windows.Forms.Label
    Friend WithEvents LblWscoring As System.Windows.Forms.Label
    Friend WithEvents LblPscoreTotal As System.Windows.Forms.Label
    Friend WithEvents LblPscore7 As System.Windows.Forms.Label
    Friend WithEvents LblPscore6 As System.Windows.Forms.Label
    Friend WithEvents LblPscore5 As System.Windows.Forms.Label
    Friend WithEvents LblPscore4 As System.Windows.Forms.Label
    Friend WithEvents LblPscore3 As System.Windows.Forms.Label
    Friend WithEvents LblPscore2 As System.Windows.Forms.Label
    Friend WithEvents LblPscore1 As System.Windows.Forms.Label
    Friend WithEvents LblPScoring As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LblRnd1 As System.Windows.Forms.Label
End Class
