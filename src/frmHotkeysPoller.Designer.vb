<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHotkeysPoller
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
        Me.lstHotKeys = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblReadable = New System.Windows.Forms.Label()
        Me.txtEntryString = New System.Windows.Forms.TextBox()
        Me.txtPoll = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstHotKeys
        '
        Me.lstHotKeys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstHotKeys.Location = New System.Drawing.Point(6, 6)
        Me.lstHotKeys.Name = "lstHotKeys"
        Me.lstHotKeys.Size = New System.Drawing.Size(372, 186)
        Me.lstHotKeys.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblReadable)
        Me.Panel1.Controls.Add(Me.txtEntryString)
        Me.Panel1.Controls.Add(Me.txtPoll)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(6, 192)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(372, 90)
        Me.Panel1.TabIndex = 0
        '
        'lblReadable
        '
        Me.lblReadable.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblReadable.Location = New System.Drawing.Point(0, 62)
        Me.lblReadable.Name = "lblReadable"
        Me.lblReadable.Size = New System.Drawing.Size(372, 22)
        Me.lblReadable.TabIndex = 3
        Me.lblReadable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEntryString
        '
        Me.txtEntryString.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtEntryString.Location = New System.Drawing.Point(0, 42)
        Me.txtEntryString.Name = "txtEntryString"
        Me.txtEntryString.ReadOnly = True
        Me.txtEntryString.Size = New System.Drawing.Size(372, 20)
        Me.txtEntryString.TabIndex = 2
        '
        'txtPoll
        '
        Me.txtPoll.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtPoll.Location = New System.Drawing.Point(0, 22)
        Me.txtPoll.Name = "txtPoll"
        Me.txtPoll.Size = New System.Drawing.Size(372, 20)
        Me.txtPoll.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(372, 22)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Press a key combination in the box below to get its value for the file:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdClose.Location = New System.Drawing.Point(6, 282)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(372, 28)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmHotkeysPoller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 316)
        Me.Controls.Add(Me.lstHotKeys)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "frmHotkeysPoller"
        Me.Padding = New System.Windows.Forms.Padding(6)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hotkeys Codes"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstHotKeys As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPoll As System.Windows.Forms.TextBox
    Friend WithEvents txtEntryString As System.Windows.Forms.TextBox
    Friend WithEvents lblReadable As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button

End Class
