<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetWindowInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.txtClass = New System.Windows.Forms.TextBox
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.picBullseye = New System.Windows.Forms.PictureBox
        Me.chkOnlyParents = New System.Windows.Forms.CheckBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.optAktiv = New System.Windows.Forms.RadioButton
        Me.optTitleClass = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkTitle = New System.Windows.Forms.CheckBox
        Me.chkClass = New System.Windows.Forms.CheckBox
        Me.fraTitleClass = New System.Windows.Forms.GroupBox
        Me.optStandardfenster = New System.Windows.Forms.RadioButton
        CType(Me.picBullseye, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTitleClass.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(89, 55)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(219, 20)
        Me.txtTitle.TabIndex = 2
        '
        'txtClass
        '
        Me.txtClass.Location = New System.Drawing.Point(103, 81)
        Me.txtClass.Name = "txtClass"
        Me.txtClass.Size = New System.Drawing.Size(205, 20)
        Me.txtClass.TabIndex = 3
        '
        'Timer
        '
        Me.Timer.Interval = 50
        '
        'picBullseye
        '
        Me.picBullseye.Image = Global.X10Fenster.My.Resources.Resources.Bullseye
        Me.picBullseye.Location = New System.Drawing.Point(6, 19)
        Me.picBullseye.Name = "picBullseye"
        Me.picBullseye.Size = New System.Drawing.Size(32, 32)
        Me.picBullseye.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBullseye.TabIndex = 4
        Me.picBullseye.TabStop = False
        '
        'chkOnlyParents
        '
        Me.chkOnlyParents.AutoSize = True
        Me.chkOnlyParents.Checked = True
        Me.chkOnlyParents.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnlyParents.Location = New System.Drawing.Point(47, 29)
        Me.chkOnlyParents.Name = "chkOnlyParents"
        Me.chkOnlyParents.Size = New System.Drawing.Size(105, 17)
        Me.chkOnlyParents.TabIndex = 5
        Me.chkOnlyParents.Text = "Nur Elternfenster"
        Me.chkOnlyParents.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(137, 223)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(189, 26)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(12, 223)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(119, 26)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "&Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'optAktiv
        '
        Me.optAktiv.AutoSize = True
        Me.optAktiv.Location = New System.Drawing.Point(12, 12)
        Me.optAktiv.Name = "optAktiv"
        Me.optAktiv.Size = New System.Drawing.Size(98, 17)
        Me.optAktiv.TabIndex = 11
        Me.optAktiv.Text = "Aktives Fenster"
        Me.optAktiv.UseVisualStyleBackColor = True
        '
        'optTitleClass
        '
        Me.optTitleClass.AutoSize = True
        Me.optTitleClass.Location = New System.Drawing.Point(21, 56)
        Me.optTitleClass.Name = "optTitleClass"
        Me.optTitleClass.Size = New System.Drawing.Size(107, 17)
        Me.optTitleClass.TabIndex = 12
        Me.optTitleClass.Text = "Über Titel/Klasse"
        Me.optTitleClass.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(302, 54)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Wildcards sind erlaubt, bitte einfach den bekannten Teil des Titels eingeben. Sie " & _
            "können auch das Fadenkreuz über ein Fenster ziehen, um die erforderlichen Daten " & _
            "automatisch zu ermitteln."
        '
        'chkTitle
        '
        Me.chkTitle.AutoSize = True
        Me.chkTitle.Checked = True
        Me.chkTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTitle.Location = New System.Drawing.Point(6, 57)
        Me.chkTitle.Name = "chkTitle"
        Me.chkTitle.Size = New System.Drawing.Size(77, 17)
        Me.chkTitle.TabIndex = 14
        Me.chkTitle.Text = "Fenstertitel"
        Me.chkTitle.UseVisualStyleBackColor = True
        '
        'chkClass
        '
        Me.chkClass.AutoSize = True
        Me.chkClass.Checked = True
        Me.chkClass.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClass.Location = New System.Drawing.Point(6, 83)
        Me.chkClass.Name = "chkClass"
        Me.chkClass.Size = New System.Drawing.Size(91, 17)
        Me.chkClass.TabIndex = 15
        Me.chkClass.Text = "Fensterklasse"
        Me.chkClass.UseVisualStyleBackColor = True
        '
        'fraTitleClass
        '
        Me.fraTitleClass.Controls.Add(Me.Label4)
        Me.fraTitleClass.Controls.Add(Me.chkClass)
        Me.fraTitleClass.Controls.Add(Me.chkTitle)
        Me.fraTitleClass.Controls.Add(Me.picBullseye)
        Me.fraTitleClass.Controls.Add(Me.chkOnlyParents)
        Me.fraTitleClass.Controls.Add(Me.txtTitle)
        Me.fraTitleClass.Controls.Add(Me.txtClass)
        Me.fraTitleClass.Enabled = False
        Me.fraTitleClass.Location = New System.Drawing.Point(12, 58)
        Me.fraTitleClass.Name = "fraTitleClass"
        Me.fraTitleClass.Size = New System.Drawing.Size(314, 159)
        Me.fraTitleClass.TabIndex = 16
        Me.fraTitleClass.TabStop = False
        '
        'optStandardfenster
        '
        Me.optStandardfenster.AutoSize = True
        Me.optStandardfenster.Checked = True
        Me.optStandardfenster.Location = New System.Drawing.Point(12, 35)
        Me.optStandardfenster.Name = "optStandardfenster"
        Me.optStandardfenster.Size = New System.Drawing.Size(100, 17)
        Me.optStandardfenster.TabIndex = 17
        Me.optStandardfenster.TabStop = True
        Me.optStandardfenster.Text = "Standardfenster"
        Me.optStandardfenster.UseVisualStyleBackColor = True
        '
        'frmGetWindowInfo
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(337, 260)
        Me.ControlBox = False
        Me.Controls.Add(Me.optStandardfenster)
        Me.Controls.Add(Me.optTitleClass)
        Me.Controls.Add(Me.optAktiv)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.fraTitleClass)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGetWindowInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fenster identifizieren"
        CType(Me.picBullseye, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTitleClass.ResumeLayout(False)
        Me.fraTitleClass.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtClass As System.Windows.Forms.TextBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents picBullseye As System.Windows.Forms.PictureBox
    Friend WithEvents chkOnlyParents As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents optAktiv As System.Windows.Forms.RadioButton
    Friend WithEvents optTitleClass As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkTitle As System.Windows.Forms.CheckBox
    Friend WithEvents chkClass As System.Windows.Forms.CheckBox
    Friend WithEvents fraTitleClass As System.Windows.Forms.GroupBox
    Friend WithEvents optStandardfenster As System.Windows.Forms.RadioButton
End Class
