<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tlv = New System.Windows.Forms.ListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chSize = New System.Windows.Forms.ColumnHeader
        Me.chPages = New System.Windows.Forms.ColumnHeader
        Me.chRange = New System.Windows.Forms.ColumnHeader
        Me.chStatus = New System.Windows.Forms.ColumnHeader
        Me.il = New System.Windows.Forms.ImageList(Me.components)
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.bAdd = New System.Windows.Forms.ToolStripButton
        Me.bConvert = New System.Windows.Forms.ToolStripButton
        Me.bRegister = New System.Windows.Forms.ToolStripButton
        Me.bUpdate = New System.Windows.Forms.ToolStripButton
        Me.bAbout = New System.Windows.Forms.ToolStripButton
        Me.ts.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bAdd, Me.bConvert, Me.bRegister, Me.bUpdate, Me.bAbout})
        Me.ts.Name = "ts"
        Me.ts.TabIndex = 1
        Me.bAdd.Image = My.Resources.add32
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Text = "Add PDF Files"
        Me.bConvert.Image = My.Resources.convert100
        Me.bConvert.Name = "bConvert"
        Me.bConvert.Text = "Convert to Word"
        Me.bRegister.Image = My.Resources.license24
        Me.bRegister.Name = "bRegister"
        Me.bRegister.Text = "Register"
        Me.bUpdate.Name = "bUpdate"
        Me.bUpdate.Text = "Check for Updates"
        Me.bAbout.Image = My.Resources.help24
        Me.bAbout.Name = "bAbout"
        Me.bAbout.Text = "About"
        '
        'tlv
        '
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chSize, Me.chPages, Me.chRange, Me.chStatus})
        Me.tlv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlv.FullRowSelect = True
        Me.tlv.MultiSelect = False
        Me.tlv.Name = "tlv"
        Me.tlv.SmallImageList = Me.il
        Me.tlv.TabIndex = 0
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'columns
        '
        Me.chName.Text = "File Name"
        Me.chName.Width = 220
        Me.chSize.Text = "Size"
        Me.chSize.Width = 80
        Me.chPages.Text = "Pages"
        Me.chRange.Text = "Page Range"
        Me.chRange.Width = 90
        Me.chStatus.Text = "Status"
        Me.chStatus.Width = 180
        '
        'il: 0 needs a password, 1 ready
        '
        Me.il.ImageSize = New System.Drawing.Size(16, 16)
        Me.il.Images.Add(My.Resources.license24)
        Me.il.Images.Add(My.Resources.view24)
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 380)
        Me.Controls.Add(Me.tlv)
        Me.Controls.Add(Me.ts)
        Me.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SytaVex PDF to Word"
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlv As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPages As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRange As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents il As System.Windows.Forms.ImageList
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents bAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents bConvert As System.Windows.Forms.ToolStripButton
    Friend WithEvents bRegister As System.Windows.Forms.ToolStripButton
    Friend WithEvents bUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents bAbout As System.Windows.Forms.ToolStripButton
End Class
