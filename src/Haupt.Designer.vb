<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Haupt
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Haupt))
        Me.lblWSUSName = New System.Windows.Forms.Label
        Me.lblWSUSGruppe = New System.Windows.Forms.Label
        Me.txtWSUSName = New System.Windows.Forms.TextBox
        Me.txtWSUSGruppe = New System.Windows.Forms.TextBox
        Me.lblSIDDelete = New System.Windows.Forms.Label
        Me.lblRegDeleteManuell = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.cmdSIDDelete = New System.Windows.Forms.Button
        Me.cmdWSUSDelete = New System.Windows.Forms.Button
        Me.lblReportWSUS = New System.Windows.Forms.Label
        Me.txtReportWSUS = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboPort2 = New System.Windows.Forms.ComboBox
        Me.cboPort1 = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmdWU = New System.Windows.Forms.Button
        Me.cmdWULeeren = New System.Windows.Forms.Button
        Me.cmdOpenWULog = New System.Windows.Forms.Button
        Me.cmdwuauclt1 = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.cmdEnde = New System.Windows.Forms.Button
        Me.TTSUSEintraege_loeschen = New System.Windows.Forms.ToolTip(Me.components)
        Me.TTSIDDelete = New System.Windows.Forms.ToolTip(Me.components)
        Me.TTWUDetectnow = New System.Windows.Forms.ToolTip(Me.components)
        Me.TTWULogopen = New System.Windows.Forms.ToolTip(Me.components)
        Me.TTWULeeren = New System.Windows.Forms.ToolTip(Me.components)
        Me.TTWU = New System.Windows.Forms.ToolTip(Me.components)
        Me.TTStart = New System.Windows.Forms.ToolTip(Me.components)
        Me.TTEnde = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblWSUSName
        '
        Me.lblWSUSName.AutoSize = True
        Me.lblWSUSName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWSUSName.Enabled = False
        Me.lblWSUSName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWSUSName.Location = New System.Drawing.Point(6, 14)
        Me.lblWSUSName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblWSUSName.MinimumSize = New System.Drawing.Size(360, 30)
        Me.lblWSUSName.Name = "lblWSUSName"
        Me.lblWSUSName.Size = New System.Drawing.Size(360, 30)
        Me.lblWSUSName.TabIndex = 0
        Me.lblWSUSName.Text = "Namen des WSUS ohne http(s):// eingeben..."
        Me.lblWSUSName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWSUSGruppe
        '
        Me.lblWSUSGruppe.AutoSize = True
        Me.lblWSUSGruppe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWSUSGruppe.Enabled = False
        Me.lblWSUSGruppe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWSUSGruppe.Location = New System.Drawing.Point(6, 80)
        Me.lblWSUSGruppe.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblWSUSGruppe.MinimumSize = New System.Drawing.Size(360, 30)
        Me.lblWSUSGruppe.Name = "lblWSUSGruppe"
        Me.lblWSUSGruppe.Size = New System.Drawing.Size(360, 30)
        Me.lblWSUSGruppe.TabIndex = 1
        Me.lblWSUSGruppe.Text = "Evtl. vorhandene Gruppe auf dem WSUS eingeben..."
        Me.lblWSUSGruppe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWSUSName
        '
        Me.txtWSUSName.BackColor = System.Drawing.SystemColors.Control
        Me.txtWSUSName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWSUSName.Location = New System.Drawing.Point(368, 14)
        Me.txtWSUSName.MinimumSize = New System.Drawing.Size(4, 30)
        Me.txtWSUSName.Name = "txtWSUSName"
        Me.txtWSUSName.Size = New System.Drawing.Size(169, 26)
        Me.txtWSUSName.TabIndex = 0
        '
        'txtWSUSGruppe
        '
        Me.txtWSUSGruppe.BackColor = System.Drawing.SystemColors.Control
        Me.txtWSUSGruppe.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWSUSGruppe.Location = New System.Drawing.Point(368, 80)
        Me.txtWSUSGruppe.MinimumSize = New System.Drawing.Size(353, 30)
        Me.txtWSUSGruppe.Name = "txtWSUSGruppe"
        Me.txtWSUSGruppe.Size = New System.Drawing.Size(353, 26)
        Me.txtWSUSGruppe.TabIndex = 4
        '
        'lblSIDDelete
        '
        Me.lblSIDDelete.AutoSize = True
        Me.lblSIDDelete.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSIDDelete.Enabled = False
        Me.lblSIDDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSIDDelete.Location = New System.Drawing.Point(6, 114)
        Me.lblSIDDelete.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblSIDDelete.MinimumSize = New System.Drawing.Size(360, 30)
        Me.lblSIDDelete.Name = "lblSIDDelete"
        Me.lblSIDDelete.Size = New System.Drawing.Size(360, 30)
        Me.lblSIDDelete.TabIndex = 4
        Me.lblSIDDelete.Text = "Evtl. vorhandene SID's jetzt löschen..."
        Me.lblSIDDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRegDeleteManuell
        '
        Me.lblRegDeleteManuell.AutoSize = True
        Me.lblRegDeleteManuell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRegDeleteManuell.Enabled = False
        Me.lblRegDeleteManuell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegDeleteManuell.Location = New System.Drawing.Point(6, 147)
        Me.lblRegDeleteManuell.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblRegDeleteManuell.MinimumSize = New System.Drawing.Size(360, 30)
        Me.lblRegDeleteManuell.Name = "lblRegDeleteManuell"
        Me.lblRegDeleteManuell.Size = New System.Drawing.Size(360, 30)
        Me.lblRegDeleteManuell.TabIndex = 6
        Me.lblRegDeleteManuell.Text = "Alle WSUS Registry Einträge löschen..."
        Me.lblRegDeleteManuell.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStatus
        '
        Me.txtStatus.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatus.Enabled = False
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.ForeColor = System.Drawing.Color.Red
        Me.txtStatus.Location = New System.Drawing.Point(16, 247)
        Me.txtStatus.MaximumSize = New System.Drawing.Size(719, 150)
        Me.txtStatus.MaxLength = 100
        Me.txtStatus.MinimumSize = New System.Drawing.Size(719, 100)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(719, 100)
        Me.txtStatus.TabIndex = 6
        Me.txtStatus.TabStop = False
        Me.txtStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdSIDDelete
        '
        Me.cmdSIDDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSIDDelete.Location = New System.Drawing.Point(368, 114)
        Me.cmdSIDDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdSIDDelete.MinimumSize = New System.Drawing.Size(0, 30)
        Me.cmdSIDDelete.Name = "cmdSIDDelete"
        Me.cmdSIDDelete.Size = New System.Drawing.Size(353, 30)
        Me.cmdSIDDelete.TabIndex = 5
        Me.cmdSIDDelete.Text = "SID löschen"
        Me.cmdSIDDelete.UseVisualStyleBackColor = True
        '
        'cmdWSUSDelete
        '
        Me.cmdWSUSDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWSUSDelete.Location = New System.Drawing.Point(368, 147)
        Me.cmdWSUSDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdWSUSDelete.MinimumSize = New System.Drawing.Size(0, 30)
        Me.cmdWSUSDelete.Name = "cmdWSUSDelete"
        Me.cmdWSUSDelete.Size = New System.Drawing.Size(353, 30)
        Me.cmdWSUSDelete.TabIndex = 6
        Me.cmdWSUSDelete.Text = "WSUS Einträge löschen"
        Me.cmdWSUSDelete.UseVisualStyleBackColor = True
        '
        'lblReportWSUS
        '
        Me.lblReportWSUS.AutoSize = True
        Me.lblReportWSUS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReportWSUS.Enabled = False
        Me.lblReportWSUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportWSUS.Location = New System.Drawing.Point(6, 47)
        Me.lblReportWSUS.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblReportWSUS.MinimumSize = New System.Drawing.Size(360, 30)
        Me.lblReportWSUS.Name = "lblReportWSUS"
        Me.lblReportWSUS.Size = New System.Drawing.Size(360, 30)
        Me.lblReportWSUS.TabIndex = 10
        Me.lblReportWSUS.Text = "Report-WSUS-Namen ohne http(s):// eingeben..."
        Me.lblReportWSUS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtReportWSUS
        '
        Me.txtReportWSUS.BackColor = System.Drawing.SystemColors.Control
        Me.txtReportWSUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportWSUS.Location = New System.Drawing.Point(368, 47)
        Me.txtReportWSUS.MinimumSize = New System.Drawing.Size(4, 30)
        Me.txtReportWSUS.Name = "txtReportWSUS"
        Me.txtReportWSUS.Size = New System.Drawing.Size(169, 26)
        Me.txtReportWSUS.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 19)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(738, 222)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cboPort2)
        Me.TabPage1.Controls.Add(Me.cboPort1)
        Me.TabPage1.Controls.Add(Me.lblReportWSUS)
        Me.TabPage1.Controls.Add(Me.txtReportWSUS)
        Me.TabPage1.Controls.Add(Me.lblWSUSName)
        Me.TabPage1.Controls.Add(Me.lblWSUSGruppe)
        Me.TabPage1.Controls.Add(Me.cmdWSUSDelete)
        Me.TabPage1.Controls.Add(Me.txtWSUSName)
        Me.TabPage1.Controls.Add(Me.cmdSIDDelete)
        Me.TabPage1.Controls.Add(Me.txtWSUSGruppe)
        Me.TabPage1.Controls.Add(Me.lblSIDDelete)
        Me.TabPage1.Controls.Add(Me.lblRegDeleteManuell)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(730, 196)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Startseite"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(535, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 56)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Port wählen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboPort2
        '
        Me.cboPort2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPort2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPort2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPort2.FormattingEnabled = True
        Me.cboPort2.Items.AddRange(New Object() {"80", "443", "8530", "8531"})
        Me.cboPort2.Location = New System.Drawing.Point(599, 46)
        Me.cboPort2.Name = "cboPort2"
        Me.cboPort2.Size = New System.Drawing.Size(121, 28)
        Me.cboPort2.TabIndex = 3
        '
        'cboPort1
        '
        Me.cboPort1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPort1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPort1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPort1.FormattingEnabled = True
        Me.cboPort1.Items.AddRange(New Object() {"80", "443", "8530", "8531"})
        Me.cboPort1.Location = New System.Drawing.Point(599, 14)
        Me.cboPort1.Name = "cboPort1"
        Me.cboPort1.Size = New System.Drawing.Size(121, 28)
        Me.cboPort1.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.cmdWU)
        Me.TabPage2.Controls.Add(Me.cmdWULeeren)
        Me.TabPage2.Controls.Add(Me.cmdOpenWULog)
        Me.TabPage2.Controls.Add(Me.cmdwuauclt1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(730, 196)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Erweitert"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(189, 83)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(353, 30)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "%WINDIR%\SoftwareDistribution leeren (löscht Verlauf)"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'cmdWU
        '
        Me.cmdWU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWU.Location = New System.Drawing.Point(364, 43)
        Me.cmdWU.Name = "cmdWU"
        Me.cmdWU.Size = New System.Drawing.Size(353, 30)
        Me.cmdWU.TabIndex = 11
        Me.cmdWU.Text = "Windows Update aufrufen"
        Me.cmdWU.UseVisualStyleBackColor = True
        '
        'cmdWULeeren
        '
        Me.cmdWULeeren.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWULeeren.Location = New System.Drawing.Point(7, 43)
        Me.cmdWULeeren.Name = "cmdWULeeren"
        Me.cmdWULeeren.Size = New System.Drawing.Size(353, 30)
        Me.cmdWULeeren.TabIndex = 10
        Me.cmdWULeeren.Text = "%WINDIR%\SoftwareDistribution leeren (löscht Verlauf)"
        Me.cmdWULeeren.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdWULeeren.UseVisualStyleBackColor = True
        '
        'cmdOpenWULog
        '
        Me.cmdOpenWULog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpenWULog.Location = New System.Drawing.Point(364, 7)
        Me.cmdOpenWULog.MinimumSize = New System.Drawing.Size(0, 30)
        Me.cmdOpenWULog.Name = "cmdOpenWULog"
        Me.cmdOpenWULog.Size = New System.Drawing.Size(353, 30)
        Me.cmdOpenWULog.TabIndex = 9
        Me.cmdOpenWULog.Text = "%WINDIR%\WindowsUpdate.log öffnen"
        Me.cmdOpenWULog.UseVisualStyleBackColor = True
        '
        'cmdwuauclt1
        '
        Me.cmdwuauclt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdwuauclt1.Location = New System.Drawing.Point(7, 7)
        Me.cmdwuauclt1.MinimumSize = New System.Drawing.Size(0, 30)
        Me.cmdwuauclt1.Name = "cmdwuauclt1"
        Me.cmdwuauclt1.Size = New System.Drawing.Size(353, 30)
        Me.cmdwuauclt1.TabIndex = 8
        Me.cmdwuauclt1.Text = "wuauclt /detectnow  + wuauclt /reportnow ausführen"
        Me.cmdwuauclt1.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.Location = New System.Drawing.Point(16, 353)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(360, 64)
        Me.cmdStart.TabIndex = 7
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdEnde
        '
        Me.cmdEnde.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnde.Location = New System.Drawing.Point(380, 353)
        Me.cmdEnde.Name = "cmdEnde"
        Me.cmdEnde.Size = New System.Drawing.Size(360, 64)
        Me.cmdEnde.TabIndex = 8
        Me.cmdEnde.Text = "Beenden"
        Me.cmdEnde.UseVisualStyleBackColor = True
        '
        'TTSUSEintraege_loeschen
        '
        Me.TTSUSEintraege_loeschen.ShowAlways = True
        '
        'Haupt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(758, 425)
        Me.Controls.Add(Me.cmdEnde)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Haupt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblWSUSName As System.Windows.Forms.Label
    Public WithEvents lblWSUSGruppe As System.Windows.Forms.Label
    Friend WithEvents txtWSUSName As System.Windows.Forms.TextBox
    Friend WithEvents txtWSUSGruppe As System.Windows.Forms.TextBox
    Public WithEvents lblSIDDelete As System.Windows.Forms.Label
    Public WithEvents lblRegDeleteManuell As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents cmdSIDDelete As System.Windows.Forms.Button
    Friend WithEvents cmdWSUSDelete As System.Windows.Forms.Button
    Public WithEvents lblReportWSUS As System.Windows.Forms.Label
    Friend WithEvents txtReportWSUS As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdEnde As System.Windows.Forms.Button
    Friend WithEvents TTSUSEintraege_loeschen As System.Windows.Forms.ToolTip
    Friend WithEvents TTSIDDelete As System.Windows.Forms.ToolTip
    Friend WithEvents cboPort1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPort2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdwuauclt1 As System.Windows.Forms.Button
    Friend WithEvents cmdOpenWULog As System.Windows.Forms.Button
    Friend WithEvents cmdWULeeren As System.Windows.Forms.Button
    Friend WithEvents cmdWU As System.Windows.Forms.Button
    Friend WithEvents TTWUDetectnow As System.Windows.Forms.ToolTip
    Friend WithEvents TTWULogopen As System.Windows.Forms.ToolTip
    Friend WithEvents TTWULeeren As System.Windows.Forms.ToolTip
    Friend WithEvents TTWU As System.Windows.Forms.ToolTip
    Friend WithEvents TTStart As System.Windows.Forms.ToolTip
    Friend WithEvents TTEnde As System.Windows.Forms.ToolTip
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
