<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.txtErrDetect = New System.Windows.Forms.TextBox()
        Me.rtbMain = New ScintillaNET.Scintilla()
        Me.txtNewAddRec = New System.Windows.Forms.TextBox()
        Me.btnZoomOut = New System.Windows.Forms.Button()
        Me.btnZoomIn = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tslblZoom = New System.Windows.Forms.ToolStripLabel()
        Me.tbtnZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.tbtnZoom100 = New System.Windows.Forms.ToolStripButton()
        Me.tbtnZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslblFind = New System.Windows.Forms.ToolStripLabel()
        Me.tbtnFind = New System.Windows.Forms.ToolStripButton()
        Me.tbtxtFind = New System.Windows.Forms.ToolStripTextBox()
        Me.tbtnFindPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tbtnFindNext = New System.Windows.Forms.ToolStripButton()
        Me.tbtnHighlight = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslblMarkers = New System.Windows.Forms.ToolStripLabel()
        Me.tbtnDrpMrk = New System.Windows.Forms.ToolStripButton()
        Me.tbtnCltMkr = New System.Windows.Forms.ToolStripButton()
        CType(Me.rtbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtErrDetect
        '
        Me.txtErrDetect.Location = New System.Drawing.Point(466, 204)
        Me.txtErrDetect.Multiline = True
        Me.txtErrDetect.Name = "txtErrDetect"
        Me.txtErrDetect.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtErrDetect.Size = New System.Drawing.Size(376, 160)
        Me.txtErrDetect.TabIndex = 2
        Me.txtErrDetect.Text = resources.GetString("txtErrDetect.Text")
        Me.txtErrDetect.Visible = False
        '
        'rtbMain
        '
        Me.rtbMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbMain.Caret.CurrentLineBackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.rtbMain.Caret.HighlightCurrentLine = True
        Me.rtbMain.ConfigurationManager.Language = "cs"
        Me.rtbMain.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbMain.Indentation.ShowGuides = True
        Me.rtbMain.Indentation.SmartIndentType = ScintillaNET.SmartIndent.CPP2
        Me.rtbMain.Indentation.TabWidth = 5
        Me.rtbMain.Location = New System.Drawing.Point(0, 28)
        Me.rtbMain.Margins.Margin0.Width = 50
        Me.rtbMain.Margins.Margin2.Width = 20
        Me.rtbMain.Name = "rtbMain"
        Me.rtbMain.Scrolling.HorizontalWidth = 800
        Me.rtbMain.Size = New System.Drawing.Size(939, 473)
        Me.rtbMain.Styles.BraceBad.Size = 9!
        Me.rtbMain.Styles.BraceLight.Size = 9!
        Me.rtbMain.Styles.ControlChar.Size = 9!
        Me.rtbMain.Styles.Default.BackColor = System.Drawing.SystemColors.Window
        Me.rtbMain.Styles.Default.Size = 9!
        Me.rtbMain.Styles.IndentGuide.Size = 9!
        Me.rtbMain.Styles.LastPredefined.Size = 9!
        Me.rtbMain.Styles.LineNumber.Size = 9!
        Me.rtbMain.Styles.Max.Size = 9!
        Me.rtbMain.TabIndex = 108
        Me.rtbMain.Text = "int main(void)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.vbTab & "INIT();" & _
            Global.Microsoft.VisualBasic.vbTab & Global.Microsoft.VisualBasic.vbTab & "//Always call this function first for every rhino program." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.vbTab & "LED2OFF();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.vbTab & "LED2ON();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.vbTab & "while(1)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.vbTab & Global.Microsoft.VisualBasic.vbTab & "{" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.vbTab & Global.Microsoft.VisualBasic.vbTab & "TOGGLELED1();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.vbTab & Global.Microsoft.VisualBasic.vbTab & "TOGGLELED2();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.vbTab & Global.Microsoft.VisualBasic.vbTab & "DELAYMS(100);" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            Global.Microsoft.VisualBasic.vbTab & Global.Microsoft.VisualBasic.vbTab & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
        "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtNewAddRec
        '
        Me.txtNewAddRec.Location = New System.Drawing.Point(874, 38)
        Me.txtNewAddRec.Name = "txtNewAddRec"
        Me.txtNewAddRec.Size = New System.Drawing.Size(57, 20)
        Me.txtNewAddRec.TabIndex = 3
        Me.txtNewAddRec.Visible = False
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Location = New System.Drawing.Point(721, 38)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(75, 68)
        Me.btnZoomOut.TabIndex = 109
        Me.btnZoomOut.Text = "Zoom Out"
        Me.btnZoomOut.UseVisualStyleBackColor = True
        Me.btnZoomOut.Visible = False
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Location = New System.Drawing.Point(640, 38)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(75, 68)
        Me.btnZoomIn.TabIndex = 110
        Me.btnZoomIn.Text = "Zoom In"
        Me.btnZoomIn.UseVisualStyleBackColor = True
        Me.btnZoomIn.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblZoom, Me.tbtnZoomIn, Me.tbtnZoom100, Me.tbtnZoomOut, Me.ToolStripSeparator1, Me.tslblFind, Me.tbtnFind, Me.tbtxtFind, Me.tbtnFindPrevious, Me.tbtnFindNext, Me.tbtnHighlight, Me.ToolStripSeparator2, Me.tslblMarkers, Me.tbtnDrpMrk, Me.tbtnCltMkr})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(943, 25)
        Me.ToolStrip1.TabIndex = 112
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tslblZoom
        '
        Me.tslblZoom.Name = "tslblZoom"
        Me.tslblZoom.Size = New System.Drawing.Size(39, 22)
        Me.tslblZoom.Text = "Zoom"
        Me.tslblZoom.ToolTipText = "Zooming Options"
        '
        'tbtnZoomIn
        '
        Me.tbtnZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnZoomIn.Image = CType(resources.GetObject("tbtnZoomIn.Image"), System.Drawing.Image)
        Me.tbtnZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnZoomIn.Name = "tbtnZoomIn"
        Me.tbtnZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.tbtnZoomIn.Text = "Zoom In"
        '
        'tbtnZoom100
        '
        Me.tbtnZoom100.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnZoom100.Image = CType(resources.GetObject("tbtnZoom100.Image"), System.Drawing.Image)
        Me.tbtnZoom100.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnZoom100.Name = "tbtnZoom100"
        Me.tbtnZoom100.Size = New System.Drawing.Size(23, 22)
        Me.tbtnZoom100.Text = "Zoom 100%"
        '
        'tbtnZoomOut
        '
        Me.tbtnZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnZoomOut.Image = CType(resources.GetObject("tbtnZoomOut.Image"), System.Drawing.Image)
        Me.tbtnZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnZoomOut.Name = "tbtnZoomOut"
        Me.tbtnZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.tbtnZoomOut.Text = "Zoom Out"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tslblFind
        '
        Me.tslblFind.Name = "tslblFind"
        Me.tslblFind.Size = New System.Drawing.Size(30, 22)
        Me.tslblFind.Text = "Find"
        Me.tslblFind.ToolTipText = "Find Optins"
        '
        'tbtnFind
        '
        Me.tbtnFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnFind.Image = CType(resources.GetObject("tbtnFind.Image"), System.Drawing.Image)
        Me.tbtnFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnFind.Name = "tbtnFind"
        Me.tbtnFind.Size = New System.Drawing.Size(23, 22)
        Me.tbtnFind.Text = "Find and Replace"
        '
        'tbtxtFind
        '
        Me.tbtxtFind.Name = "tbtxtFind"
        Me.tbtxtFind.Size = New System.Drawing.Size(300, 25)
        ' Mono lays the box out from its text's width (none when empty); a minimum size keeps this one.
        Me.tbtxtFind.Control.MinimumSize = Me.tbtxtFind.Size
        '
        'tbtnFindPrevious
        '
        Me.tbtnFindPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnFindPrevious.Image = CType(resources.GetObject("tbtnFindPrevious.Image"), System.Drawing.Image)
        Me.tbtnFindPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnFindPrevious.Name = "tbtnFindPrevious"
        Me.tbtnFindPrevious.Size = New System.Drawing.Size(23, 22)
        Me.tbtnFindPrevious.Text = "Find Previous"
        '
        'tbtnFindNext
        '
        Me.tbtnFindNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnFindNext.Image = CType(resources.GetObject("tbtnFindNext.Image"), System.Drawing.Image)
        Me.tbtnFindNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnFindNext.Name = "tbtnFindNext"
        Me.tbtnFindNext.Size = New System.Drawing.Size(23, 22)
        Me.tbtnFindNext.Text = "Find Next"
        '
        'tbtnHighlight
        '
        Me.tbtnHighlight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnHighlight.Image = CType(resources.GetObject("tbtnHighlight.Image"), System.Drawing.Image)
        Me.tbtnHighlight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnHighlight.Name = "tbtnHighlight"
        Me.tbtnHighlight.Size = New System.Drawing.Size(23, 22)
        Me.tbtnHighlight.Text = "Highlight All"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tslblMarkers
        '
        Me.tslblMarkers.Name = "tslblMarkers"
        Me.tslblMarkers.Size = New System.Drawing.Size(49, 22)
        Me.tslblMarkers.Text = "Markers"
        Me.tslblMarkers.ToolTipText = "Drop and collect markers"
        '
        'tbtnDrpMrk
        '
        Me.tbtnDrpMrk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnDrpMrk.Image = CType(resources.GetObject("tbtnDrpMrk.Image"), System.Drawing.Image)
        Me.tbtnDrpMrk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnDrpMrk.Name = "tbtnDrpMrk"
        Me.tbtnDrpMrk.Size = New System.Drawing.Size(23, 22)
        Me.tbtnDrpMrk.Text = "Drop Marker"
        '
        'tbtnCltMkr
        '
        Me.tbtnCltMkr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnCltMkr.Image = CType(resources.GetObject("tbtnCltMkr.Image"), System.Drawing.Image)
        Me.tbtnCltMkr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnCltMkr.Name = "tbtnCltMkr"
        Me.tbtnCltMkr.Size = New System.Drawing.Size(23, 22)
        Me.tbtnCltMkr.Text = "Collect Marker"
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(943, 513)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnZoomIn)
        Me.Controls.Add(Me.btnZoomOut)
        Me.Controls.Add(Me.txtNewAddRec)
        Me.Controls.Add(Me.txtErrDetect)
        Me.Controls.Add(Me.rtbMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Code"
        CType(Me.rtbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtErrDetect As System.Windows.Forms.TextBox
    Friend WithEvents rtbMain As ScintillaNET.Scintilla
    Friend WithEvents txtNewAddRec As System.Windows.Forms.TextBox
    Friend WithEvents btnZoomOut As System.Windows.Forms.Button
    Friend WithEvents btnZoomIn As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tbtnZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnZoom100 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnDrpMrk As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnCltMkr As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtxtFind As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tbtnFindPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnFindNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnHighlight As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslblZoom As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslblFind As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslblMarkers As System.Windows.Forms.ToolStripLabel
End Class
