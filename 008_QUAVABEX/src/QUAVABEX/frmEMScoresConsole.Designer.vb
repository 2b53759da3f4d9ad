Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMScoresConsole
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
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelPositiveResponse = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPositiveResponse = New System.Windows.Forms.Label()
        Me.btnSnapshot = New System.Windows.Forms.Button()
        Me.PanelSnapshot = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSnapshot = New System.Windows.Forms.Label()
        Me.btnReferral = New System.Windows.Forms.Button()
        Me.PanelOpenEmail = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblOpenEmail = New System.Windows.Forms.Label()
        Me.PanelReferral = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblReferral = New System.Windows.Forms.Label()
        Me.btnOpenEmail = New System.Windows.Forms.Button()
        Me.btnPositiveResponse = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblHeadMonth3 = New System.Windows.Forms.Label()
        Me.lblHeadTotal = New System.Windows.Forms.Label()
        Me.lblHeadMonth1 = New System.Windows.Forms.Label()
        Me.lblHeadMonth2 = New System.Windows.Forms.Label()
        Me.lblPosRes = New System.Windows.Forms.Label()
        Me.lblScorePosRes4 = New System.Windows.Forms.Label()
        Me.lblScorePosRes1 = New System.Windows.Forms.Label()
        Me.lblScorePosRes2 = New System.Windows.Forms.Label()
        Me.lblScorePosRes3 = New System.Windows.Forms.Label()
        Me.lblOpen = New System.Windows.Forms.Label()
        Me.lblScoreOpen4 = New System.Windows.Forms.Label()
        Me.lblScoreOpen1 = New System.Windows.Forms.Label()
        Me.lblScoreOpen2 = New System.Windows.Forms.Label()
        Me.lblScoreOpen3 = New System.Windows.Forms.Label()
        Me.lblRefer = New System.Windows.Forms.Label()
        Me.lblScoreRefer4 = New System.Windows.Forms.Label()
        Me.lblScoreRefer1 = New System.Windows.Forms.Label()
        Me.lblScoreRefer2 = New System.Windows.Forms.Label()
        Me.lblScoreRefer3 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblSelectedWebsite1 = New System.Windows.Forms.Label()
        Me.lblSelectedWebsite2 = New System.Windows.Forms.Label()
        Me.lblChangeWebsite = New System.Windows.Forms.Label()
        Me.tblScore = New System.Windows.Forms.TableLayoutPanel()
        Me.lblScoreInterest = New System.Windows.Forms.Label()
        Me.lblScoreTotal = New System.Windows.Forms.Label()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelPositiveResponse.SuspendLayout()
        Me.PanelSnapshot.SuspendLayout()
        Me.PanelOpenEmail.SuspendLayout()
        Me.PanelReferral.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.tblScore.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.AutoScroll = True
        Me.Panel7.BackColor = System.Drawing.SystemColors.Window
        Me.Panel7.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 134)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(534, 424)
        Me.Panel7.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PanelPositiveResponse, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSnapshot, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelSnapshot, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnReferral, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelOpenEmail, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelReferral, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnOpenEmail, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPositiveResponse, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(517, 448)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'PanelPositiveResponse
        '
        Me.PanelPositiveResponse.Controls.Add(Me.Label3)
        Me.PanelPositiveResponse.Controls.Add(Me.lblPositiveResponse)
        Me.PanelPositiveResponse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPositiveResponse.Location = New System.Drawing.Point(95, 114)
        Me.PanelPositiveResponse.Name = "PanelPositiveResponse"
        Me.PanelPositiveResponse.Size = New System.Drawing.Size(419, 105)
        Me.PanelPositiveResponse.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(0, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(419, 85)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Improve this score to connect ‘right now’ with more people that are interested in" & _
            " you."
        '
        'lblPositiveResponse
        '
        Me.lblPositiveResponse.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPositiveResponse.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPositiveResponse.Location = New System.Drawing.Point(0, 0)
        Me.lblPositiveResponse.Name = "lblPositiveResponse"
        Me.lblPositiveResponse.Size = New System.Drawing.Size(419, 20)
        Me.lblPositiveResponse.TabIndex = 2
        Me.lblPositiveResponse.Text = "Compare Campaigns to Improve Your Positive Response Score"
        '
        'btnSnapshot
        '
        Me.btnSnapshot.BackgroundImage = My.Resources.Resources.t_campaignsnapshot
        Me.btnSnapshot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSnapshot.Location = New System.Drawing.Point(3, 3)
        Me.btnSnapshot.Name = "btnSnapshot"
        Me.btnSnapshot.Size = New System.Drawing.Size(83, 83)
        Me.btnSnapshot.TabIndex = 0
        Me.btnSnapshot.UseVisualStyleBackColor = False
        '
        'PanelSnapshot
        '
        Me.PanelSnapshot.Controls.Add(Me.Label2)
        Me.PanelSnapshot.Controls.Add(Me.lblSnapshot)
        Me.PanelSnapshot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSnapshot.Location = New System.Drawing.Point(95, 3)
        Me.PanelSnapshot.Name = "PanelSnapshot"
        Me.PanelSnapshot.Size = New System.Drawing.Size(419, 105)
        Me.PanelSnapshot.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(0, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(419, 85)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "View the current snapshot of a campaign, including how it affects your OA Attract" & _
            "ion Score. Use this for real time updates on how your campaigns are performing."
        '
        'lblSnapshot
        '
        Me.lblSnapshot.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSnapshot.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSnapshot.Location = New System.Drawing.Point(0, 0)
        Me.lblSnapshot.Name = "lblSnapshot"
        Me.lblSnapshot.Size = New System.Drawing.Size(419, 20)
        Me.lblSnapshot.TabIndex = 0
        Me.lblSnapshot.Text = "Campaign Snapshot"
        '
        'btnReferral
        '
        Me.btnReferral.BackgroundImage = My.Resources.Resources.t_improvereferral
        Me.btnReferral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReferral.Location = New System.Drawing.Point(3, 336)
        Me.btnReferral.Name = "btnReferral"
        Me.btnReferral.Size = New System.Drawing.Size(83, 83)
        Me.btnReferral.TabIndex = 5
        Me.btnReferral.UseVisualStyleBackColor = False
        '
        'PanelOpenEmail
        '
        Me.PanelOpenEmail.Controls.Add(Me.Label5)
        Me.PanelOpenEmail.Controls.Add(Me.lblOpenEmail)
        Me.PanelOpenEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOpenEmail.Location = New System.Drawing.Point(95, 225)
        Me.PanelOpenEmail.Name = "PanelOpenEmail"
        Me.PanelOpenEmail.Size = New System.Drawing.Size(419, 105)
        Me.PanelOpenEmail.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(0, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(419, 85)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Provide more opportunities for positive responses by improving this score."
        '
        'lblOpenEmail
        '
        Me.lblOpenEmail.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOpenEmail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpenEmail.Location = New System.Drawing.Point(0, 0)
        Me.lblOpenEmail.Name = "lblOpenEmail"
        Me.lblOpenEmail.Size = New System.Drawing.Size(419, 20)
        Me.lblOpenEmail.TabIndex = 2
        Me.lblOpenEmail.Text = "Compare Campaigns to Improve Your Open Email Score"
        '
        'PanelReferral
        '
        Me.PanelReferral.Controls.Add(Me.Label7)
        Me.PanelReferral.Controls.Add(Me.lblReferral)
        Me.PanelReferral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelReferral.Location = New System.Drawing.Point(95, 336)
        Me.PanelReferral.Name = "PanelReferral"
        Me.PanelReferral.Size = New System.Drawing.Size(419, 109)
        Me.PanelReferral.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(0, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(419, 89)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Referrals are the basis for increasing your contact list. See which campaigns dri" & _
            "ve the most referrals so you can do more campaigns similar to those."
        '
        'lblReferral
        '
        Me.lblReferral.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblReferral.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReferral.Location = New System.Drawing.Point(0, 0)
        Me.lblReferral.Name = "lblReferral"
        Me.lblReferral.Size = New System.Drawing.Size(419, 20)
        Me.lblReferral.TabIndex = 2
        Me.lblReferral.Text = "Compare Campaigns to Improve Your Referral Score"
        '
        'btnOpenEmail
        '
        Me.btnOpenEmail.BackColor = System.Drawing.SystemColors.Window
        Me.btnOpenEmail.BackgroundImage = My.Resources.Resources.t_improveopenemail
        Me.btnOpenEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOpenEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOpenEmail.Location = New System.Drawing.Point(3, 225)
        Me.btnOpenEmail.Name = "btnOpenEmail"
        Me.btnOpenEmail.Size = New System.Drawing.Size(83, 83)
        Me.btnOpenEmail.TabIndex = 2
        Me.btnOpenEmail.UseVisualStyleBackColor = False
        '
        'btnPositiveResponse
        '
        Me.btnPositiveResponse.BackgroundImage = My.Resources.Resources.t_improvepositiveresponse
        Me.btnPositiveResponse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPositiveResponse.Location = New System.Drawing.Point(3, 114)
        Me.btnPositiveResponse.Name = "btnPositiveResponse"
        Me.btnPositiveResponse.Size = New System.Drawing.Size(83, 83)
        Me.btnPositiveResponse.TabIndex = 4
        Me.btnPositiveResponse.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.lblHeadMonth3, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblHeadTotal, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblHeadMonth1, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblHeadMonth2, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPosRes, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScorePosRes4, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScorePosRes1, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScorePosRes2, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScorePosRes3, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblOpen, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScoreOpen4, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScoreOpen1, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScoreOpen2, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScoreOpen3, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblRefer, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScoreRefer4, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScoreRefer1, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScoreRefer2, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScoreRefer3, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tblScore, 5, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(534, 134)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'lblHeadMonth3
        '
        Me.lblHeadMonth3.AutoSize = True
        Me.lblHeadMonth3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadMonth3.Location = New System.Drawing.Point(169, 34)
        Me.lblHeadMonth3.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblHeadMonth3.Name = "lblHeadMonth3"
        Me.lblHeadMonth3.Size = New System.Drawing.Size(34, 17)
        Me.lblHeadMonth3.TabIndex = 3
        Me.lblHeadMonth3.Text = " Dec"
        '
        'lblHeadTotal
        '
        Me.lblHeadTotal.AutoSize = True
        Me.lblHeadTotal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadTotal.Location = New System.Drawing.Point(279, 34)
        Me.lblHeadTotal.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblHeadTotal.Name = "lblHeadTotal"
        Me.lblHeadTotal.Size = New System.Drawing.Size(37, 17)
        Me.lblHeadTotal.TabIndex = 4
        Me.lblHeadTotal.Text = "Total"
        '
        'lblHeadMonth1
        '
        Me.lblHeadMonth1.AutoSize = True
        Me.lblHeadMonth1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadMonth1.Location = New System.Drawing.Point(244, 34)
        Me.lblHeadMonth1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblHeadMonth1.Name = "lblHeadMonth1"
        Me.lblHeadMonth1.Size = New System.Drawing.Size(29, 17)
        Me.lblHeadMonth1.TabIndex = 5
        Me.lblHeadMonth1.Text = "Feb"
        '
        'lblHeadMonth2
        '
        Me.lblHeadMonth2.AutoSize = True
        Me.lblHeadMonth2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadMonth2.Location = New System.Drawing.Point(211, 34)
        Me.lblHeadMonth2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblHeadMonth2.Name = "lblHeadMonth2"
        Me.lblHeadMonth2.Size = New System.Drawing.Size(27, 17)
        Me.lblHeadMonth2.TabIndex = 6
        Me.lblHeadMonth2.Text = "Jan"
        '
        'lblPosRes
        '
        Me.lblPosRes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPosRes.AutoSize = True
        Me.lblPosRes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosRes.Location = New System.Drawing.Point(13, 59)
        Me.lblPosRes.Margin = New System.Windows.Forms.Padding(13, 8, 3, 0)
        Me.lblPosRes.Name = "lblPosRes"
        Me.lblPosRes.Size = New System.Drawing.Size(150, 17)
        Me.lblPosRes.TabIndex = 1
        Me.lblPosRes.Text = "Positive Response Score"
        Me.lblPosRes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblScorePosRes4
        '
        Me.lblScorePosRes4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScorePosRes4.AutoSize = True
        Me.lblScorePosRes4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScorePosRes4.Location = New System.Drawing.Point(169, 59)
        Me.lblScorePosRes4.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScorePosRes4.Name = "lblScorePosRes4"
        Me.lblScorePosRes4.Size = New System.Drawing.Size(36, 17)
        Me.lblScorePosRes4.TabIndex = 2
        Me.lblScorePosRes4.Text = "1201"
        Me.lblScorePosRes4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblScorePosRes1
        '
        Me.lblScorePosRes1.AutoSize = True
        Me.lblScorePosRes1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScorePosRes1.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblScorePosRes1.Location = New System.Drawing.Point(279, 59)
        Me.lblScorePosRes1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScorePosRes1.Name = "lblScorePosRes1"
        Me.lblScorePosRes1.Size = New System.Drawing.Size(22, 17)
        Me.lblScorePosRes1.TabIndex = 7
        Me.lblScorePosRes1.Text = "14"
        '
        'lblScorePosRes2
        '
        Me.lblScorePosRes2.AutoSize = True
        Me.lblScorePosRes2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScorePosRes2.ForeColor = System.Drawing.Color.Firebrick
        Me.lblScorePosRes2.Location = New System.Drawing.Point(244, 59)
        Me.lblScorePosRes2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScorePosRes2.Name = "lblScorePosRes2"
        Me.lblScorePosRes2.Size = New System.Drawing.Size(22, 17)
        Me.lblScorePosRes2.TabIndex = 8
        Me.lblScorePosRes2.Text = "10"
        '
        'lblScorePosRes3
        '
        Me.lblScorePosRes3.AutoSize = True
        Me.lblScorePosRes3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScorePosRes3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScorePosRes3.Location = New System.Drawing.Point(211, 59)
        Me.lblScorePosRes3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScorePosRes3.Name = "lblScorePosRes3"
        Me.lblScorePosRes3.Size = New System.Drawing.Size(22, 17)
        Me.lblScorePosRes3.TabIndex = 9
        Me.lblScorePosRes3.Text = "12"
        '
        'lblOpen
        '
        Me.lblOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOpen.AutoSize = True
        Me.lblOpen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpen.Location = New System.Drawing.Point(51, 84)
        Me.lblOpen.Margin = New System.Windows.Forms.Padding(13, 8, 3, 0)
        Me.lblOpen.Name = "lblOpen"
        Me.lblOpen.Size = New System.Drawing.Size(112, 17)
        Me.lblOpen.TabIndex = 3
        Me.lblOpen.Text = "Open Email Score"
        Me.lblOpen.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblScoreOpen4
        '
        Me.lblScoreOpen4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScoreOpen4.AutoSize = True
        Me.lblScoreOpen4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreOpen4.Location = New System.Drawing.Point(169, 84)
        Me.lblScoreOpen4.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScoreOpen4.Name = "lblScoreOpen4"
        Me.lblScoreOpen4.Size = New System.Drawing.Size(36, 17)
        Me.lblScoreOpen4.TabIndex = 5
        Me.lblScoreOpen4.Text = "512"
        Me.lblScoreOpen4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblScoreOpen1
        '
        Me.lblScoreOpen1.AutoSize = True
        Me.lblScoreOpen1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreOpen1.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblScoreOpen1.Location = New System.Drawing.Point(279, 84)
        Me.lblScoreOpen1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScoreOpen1.Name = "lblScoreOpen1"
        Me.lblScoreOpen1.Size = New System.Drawing.Size(22, 17)
        Me.lblScoreOpen1.TabIndex = 8
        Me.lblScoreOpen1.Text = "26"
        '
        'lblScoreOpen2
        '
        Me.lblScoreOpen2.AutoSize = True
        Me.lblScoreOpen2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreOpen2.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblScoreOpen2.Location = New System.Drawing.Point(244, 84)
        Me.lblScoreOpen2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScoreOpen2.Name = "lblScoreOpen2"
        Me.lblScoreOpen2.Size = New System.Drawing.Size(22, 17)
        Me.lblScoreOpen2.TabIndex = 9
        Me.lblScoreOpen2.Text = "23"
        '
        'lblScoreOpen3
        '
        Me.lblScoreOpen3.AutoSize = True
        Me.lblScoreOpen3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreOpen3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScoreOpen3.Location = New System.Drawing.Point(211, 84)
        Me.lblScoreOpen3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScoreOpen3.Name = "lblScoreOpen3"
        Me.lblScoreOpen3.Size = New System.Drawing.Size(22, 17)
        Me.lblScoreOpen3.TabIndex = 10
        Me.lblScoreOpen3.Text = "21"
        '
        'lblRefer
        '
        Me.lblRefer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRefer.AutoSize = True
        Me.lblRefer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefer.Location = New System.Drawing.Point(72, 109)
        Me.lblRefer.Margin = New System.Windows.Forms.Padding(13, 8, 3, 8)
        Me.lblRefer.Name = "lblRefer"
        Me.lblRefer.Size = New System.Drawing.Size(91, 17)
        Me.lblRefer.TabIndex = 4
        Me.lblRefer.Text = "Referral Score"
        Me.lblRefer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblScoreRefer4
        '
        Me.lblScoreRefer4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScoreRefer4.AutoSize = True
        Me.lblScoreRefer4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreRefer4.Location = New System.Drawing.Point(169, 109)
        Me.lblScoreRefer4.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScoreRefer4.Name = "lblScoreRefer4"
        Me.lblScoreRefer4.Size = New System.Drawing.Size(36, 17)
        Me.lblScoreRefer4.TabIndex = 6
        Me.lblScoreRefer4.Text = "12"
        Me.lblScoreRefer4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblScoreRefer1
        '
        Me.lblScoreRefer1.AutoSize = True
        Me.lblScoreRefer1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreRefer1.ForeColor = System.Drawing.Color.Firebrick
        Me.lblScoreRefer1.Location = New System.Drawing.Point(279, 109)
        Me.lblScoreRefer1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScoreRefer1.Name = "lblScoreRefer1"
        Me.lblScoreRefer1.Size = New System.Drawing.Size(15, 17)
        Me.lblScoreRefer1.TabIndex = 9
        Me.lblScoreRefer1.Text = "1"
        '
        'lblScoreRefer2
        '
        Me.lblScoreRefer2.AutoSize = True
        Me.lblScoreRefer2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreRefer2.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblScoreRefer2.Location = New System.Drawing.Point(244, 109)
        Me.lblScoreRefer2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScoreRefer2.Name = "lblScoreRefer2"
        Me.lblScoreRefer2.Size = New System.Drawing.Size(15, 17)
        Me.lblScoreRefer2.TabIndex = 11
        Me.lblScoreRefer2.Text = "2"
        '
        'lblScoreRefer3
        '
        Me.lblScoreRefer3.AutoSize = True
        Me.lblScoreRefer3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreRefer3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScoreRefer3.Location = New System.Drawing.Point(211, 109)
        Me.lblScoreRefer3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblScoreRefer3.Name = "lblScoreRefer3"
        Me.lblScoreRefer3.Size = New System.Drawing.Size(15, 17)
        Me.lblScoreRefer3.TabIndex = 12
        Me.lblScoreRefer3.Text = "2"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 3)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(149, 20)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "OA Attraction Score"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.FlowLayoutPanel1, 5)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblSelectedWebsite1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblSelectedWebsite2)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblChangeWebsite)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(169, 3)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(362, 19)
        Me.FlowLayoutPanel1.TabIndex = 11
        '
        'lblSelectedWebsite1
        '
        Me.lblSelectedWebsite1.AutoSize = True
        Me.lblSelectedWebsite1.Location = New System.Drawing.Point(3, 2)
        Me.lblSelectedWebsite1.Margin = New System.Windows.Forms.Padding(3, 2, 0, 0)
        Me.lblSelectedWebsite1.Name = "lblSelectedWebsite1"
        Me.lblSelectedWebsite1.Size = New System.Drawing.Size(27, 17)
        Me.lblSelectedWebsite1.TabIndex = 0
        Me.lblSelectedWebsite1.Text = "For"
        '
        'lblSelectedWebsite2
        '
        Me.lblSelectedWebsite2.AutoSize = True
        Me.lblSelectedWebsite2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedWebsite2.Location = New System.Drawing.Point(30, 2)
        Me.lblSelectedWebsite2.Margin = New System.Windows.Forms.Padding(0, 2, 3, 0)
        Me.lblSelectedWebsite2.Name = "lblSelectedWebsite2"
        Me.lblSelectedWebsite2.Size = New System.Drawing.Size(58, 17)
        Me.lblSelectedWebsite2.TabIndex = 2
        Me.lblSelectedWebsite2.Text = "Website"
        Me.lblSelectedWebsite2.UseMnemonic = False
        '
        'lblChangeWebsite
        '
        Me.lblChangeWebsite.AutoSize = True
        Me.lblChangeWebsite.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChangeWebsite.Location = New System.Drawing.Point(94, 4)
        Me.lblChangeWebsite.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblChangeWebsite.Name = "lblChangeWebsite"
        Me.lblChangeWebsite.Size = New System.Drawing.Size(51, 13)
        Me.lblChangeWebsite.TabIndex = 1
        Me.lblChangeWebsite.Text = "CHANGE"
        '
        'tblScore
        '
        Me.tblScore.ColumnCount = 2
        Me.tblScore.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblScore.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblScore.Controls.Add(Me.lblScoreInterest, 0, 0)
        Me.tblScore.Controls.Add(Me.lblScoreTotal, 0, 0)
        Me.tblScore.Location = New System.Drawing.Point(322, 104)
        Me.tblScore.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.tblScore.Name = "tblScore"
        Me.tblScore.RowCount = 1
        Me.tblScore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblScore.Size = New System.Drawing.Size(145, 25)
        Me.tblScore.TabIndex = 14
        '
        'lblScoreInterest
        '
        Me.lblScoreInterest.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblScoreInterest.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreInterest.ForeColor = System.Drawing.Color.White
        Me.lblScoreInterest.Location = New System.Drawing.Point(50, 0)
        Me.lblScoreInterest.Margin = New System.Windows.Forms.Padding(0)
        Me.lblScoreInterest.Name = "lblScoreInterest"
        Me.lblScoreInterest.Size = New System.Drawing.Size(60, 25)
        Me.lblScoreInterest.TabIndex = 16
        Me.lblScoreInterest.Text = "Looks"
        Me.lblScoreInterest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblScoreTotal
        '
        Me.lblScoreTotal.AutoSize = True
        Me.lblScoreTotal.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblScoreTotal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreTotal.ForeColor = System.Drawing.Color.White
        Me.lblScoreTotal.Location = New System.Drawing.Point(0, 0)
        Me.lblScoreTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblScoreTotal.Name = "lblScoreTotal"
        Me.lblScoreTotal.Size = New System.Drawing.Size(50, 25)
        Me.lblScoreTotal.TabIndex = 14
        Me.lblScoreTotal.Text = " 144"
        Me.lblScoreTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmEMScoresConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(534, 558)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmEMScoresConsole"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OA Attraction Score Console"
        Me.Panel7.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanelPositiveResponse.ResumeLayout(False)
        Me.PanelSnapshot.ResumeLayout(False)
        Me.PanelOpenEmail.ResumeLayout(False)
        Me.PanelReferral.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.tblScore.ResumeLayout(False)
        Me.tblScore.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Panel7 As System.Windows.Forms.Panel
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents PanelPositiveResponse As System.Windows.Forms.Panel
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents lblPositiveResponse As System.Windows.Forms.Label
    Private WithEvents btnOpenEmail As System.Windows.Forms.Button
    Private WithEvents btnSnapshot As System.Windows.Forms.Button
    Private WithEvents PanelSnapshot As System.Windows.Forms.Panel
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents lblSnapshot As System.Windows.Forms.Label
    Private WithEvents btnPositiveResponse As System.Windows.Forms.Button
    Private WithEvents btnReferral As System.Windows.Forms.Button
    Private WithEvents PanelOpenEmail As System.Windows.Forms.Panel
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents lblOpenEmail As System.Windows.Forms.Label
    Private WithEvents PanelReferral As System.Windows.Forms.Panel
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents lblReferral As System.Windows.Forms.Label
    Private WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents lblHeadMonth3 As System.Windows.Forms.Label
    Private WithEvents lblHeadTotal As System.Windows.Forms.Label
    Private WithEvents lblHeadMonth1 As System.Windows.Forms.Label
    Private WithEvents lblHeadMonth2 As System.Windows.Forms.Label
    Private WithEvents lblPosRes As System.Windows.Forms.Label
    Private WithEvents lblScorePosRes4 As System.Windows.Forms.Label
    Private WithEvents lblScorePosRes1 As System.Windows.Forms.Label
    Private WithEvents lblScorePosRes2 As System.Windows.Forms.Label
    Private WithEvents lblScorePosRes3 As System.Windows.Forms.Label
    Private WithEvents lblOpen As System.Windows.Forms.Label
    Private WithEvents lblScoreOpen4 As System.Windows.Forms.Label
    Private WithEvents lblScoreOpen1 As System.Windows.Forms.Label
    Private WithEvents lblScoreOpen2 As System.Windows.Forms.Label
    Private WithEvents lblScoreOpen3 As System.Windows.Forms.Label
    Private WithEvents lblRefer As System.Windows.Forms.Label
    Private WithEvents lblScoreRefer4 As System.Windows.Forms.Label
    Private WithEvents lblScoreRefer1 As System.Windows.Forms.Label
    Private WithEvents lblScoreRefer2 As System.Windows.Forms.Label
    Private WithEvents lblScoreRefer3 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents lblSelectedWebsite1 As System.Windows.Forms.Label
    Private WithEvents lblSelectedWebsite2 As System.Windows.Forms.Label
    Private WithEvents lblChangeWebsite As System.Windows.Forms.Label
    Private WithEvents tblScore As System.Windows.Forms.TableLayoutPanel
    Private WithEvents lblScoreInterest As System.Windows.Forms.Label
    Private WithEvents lblScoreTotal As System.Windows.Forms.Label
End Class
End Namespace
