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
        Me.SuspendLayout()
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
        Me.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SytaVex PDF to Word"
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
End Class
