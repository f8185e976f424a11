<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLUs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLUs))
        Me.listBox1 = New System.Windows.Forms.ListBox
        Me.button1 = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'listBox1
        '
        Me.listBox1.AccessibleDescription = Nothing
        Me.listBox1.AccessibleName = Nothing
        Me.listBox1.Anchor = CType(resources.GetObject("listBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.listBox1.BackgroundImage = Nothing
        Me.listBox1.BackgroundImageLayout = CType(resources.GetObject("listBox1.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.listBox1.ColumnWidth = CType(resources.GetObject("listBox1.ColumnWidth"), Integer)
        Me.listBox1.Dock = CType(resources.GetObject("listBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.listBox1.Font = Nothing
        Me.listBox1.FormattingEnabled = True
        Me.listBox1.HorizontalExtent = CType(resources.GetObject("listBox1.HorizontalExtent"), Integer)
        Me.listBox1.HorizontalScrollbar = CType(resources.GetObject("listBox1.HorizontalScrollbar"), Boolean)
        Me.listBox1.ImeMode = CType(resources.GetObject("listBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.listBox1.IntegralHeight = CType(resources.GetObject("listBox1.IntegralHeight"), Boolean)
        Me.listBox1.ItemHeight = CType(resources.GetObject("listBox1.ItemHeight"), Integer)
        Me.listBox1.Location = CType(resources.GetObject("listBox1.Location"), System.Drawing.Point)
        Me.listBox1.Name = "listBox1"
        Me.listBox1.RightToLeft = CType(resources.GetObject("listBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.listBox1.ScrollAlwaysVisible = CType(resources.GetObject("listBox1.ScrollAlwaysVisible"), Boolean)
        Me.listBox1.Size = CType(resources.GetObject("listBox1.Size"), System.Drawing.Size)
        Me.listBox1.Sorted = True
        Me.listBox1.TabIndex = CType(resources.GetObject("listBox1.TabIndex"), Integer)
        AddHandler Me.listBox1.SelectedIndexChanged, AddressOf Me.ListBox1SelectedIndexChanged
        '
        'button1
        '
        Me.button1.AccessibleDescription = Nothing
        Me.button1.AccessibleName = Nothing
        Me.button1.Anchor = CType(resources.GetObject("button1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.button1.AutoSize = CType(resources.GetObject("button1.AutoSize"), Boolean)
        Me.button1.AutoSizeMode = CType(resources.GetObject("button1.AutoSizeMode"), System.Windows.Forms.AutoSizeMode)
        Me.button1.BackgroundImage = Nothing
        Me.button1.BackgroundImageLayout = CType(resources.GetObject("button1.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.button1.Dock = CType(resources.GetObject("button1.Dock"), System.Windows.Forms.DockStyle)
        Me.button1.FlatStyle = CType(resources.GetObject("button1.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.button1.Font = Nothing
        Me.button1.ImageAlign = CType(resources.GetObject("button1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.button1.ImageIndex = CType(resources.GetObject("button1.ImageIndex"), Integer)
        Me.button1.ImageKey = resources.GetString("button1.ImageKey")
        Me.button1.ImeMode = CType(resources.GetObject("button1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.button1.Location = CType(resources.GetObject("button1.Location"), System.Drawing.Point)
        Me.button1.Name = "button1"
        Me.button1.RightToLeft = CType(resources.GetObject("button1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.button1.Size = CType(resources.GetObject("button1.Size"), System.Drawing.Size)
        Me.button1.TabIndex = CType(resources.GetObject("button1.TabIndex"), Integer)
        Me.button1.Text = resources.GetString("button1.Text")
        Me.button1.TextAlign = CType(resources.GetObject("button1.TextAlign"), System.Drawing.ContentAlignment)
        Me.button1.TextImageRelation = CType(resources.GetObject("button1.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.button1.UseVisualStyleBackColor = True
        AddHandler Me.button1.Click, AddressOf Me.Button1Click
        '
        'OKButton
        '
        Me.OKButton.AccessibleDescription = Nothing
        Me.OKButton.AccessibleName = Nothing
        Me.OKButton.Anchor = CType(resources.GetObject("OKButton.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.OKButton.AutoSize = CType(resources.GetObject("OKButton.AutoSize"), Boolean)
        Me.OKButton.AutoSizeMode = CType(resources.GetObject("OKButton.AutoSizeMode"), System.Windows.Forms.AutoSizeMode)
        Me.OKButton.BackgroundImage = Nothing
        Me.OKButton.BackgroundImageLayout = CType(resources.GetObject("OKButton.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.OKButton.Dock = CType(resources.GetObject("OKButton.Dock"), System.Windows.Forms.DockStyle)
        Me.OKButton.Enabled = CType(resources.GetObject("OKButton.Enabled"), Boolean)
        Me.OKButton.FlatStyle = CType(resources.GetObject("OKButton.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.OKButton.Font = Nothing
        Me.OKButton.ImageAlign = CType(resources.GetObject("OKButton.ImageAlign"), System.Drawing.ContentAlignment)
        Me.OKButton.ImageIndex = CType(resources.GetObject("OKButton.ImageIndex"), Integer)
        Me.OKButton.ImageKey = resources.GetString("OKButton.ImageKey")
        Me.OKButton.ImeMode = CType(resources.GetObject("OKButton.ImeMode"), System.Windows.Forms.ImeMode)
        Me.OKButton.Location = CType(resources.GetObject("OKButton.Location"), System.Drawing.Point)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = CType(resources.GetObject("OKButton.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.OKButton.Size = CType(resources.GetObject("OKButton.Size"), System.Drawing.Size)
        Me.OKButton.TabIndex = CType(resources.GetObject("OKButton.TabIndex"), Integer)
        Me.OKButton.Text = resources.GetString("OKButton.Text")
        Me.OKButton.TextAlign = CType(resources.GetObject("OKButton.TextAlign"), System.Drawing.ContentAlignment)
        Me.OKButton.TextImageRelation = CType(resources.GetObject("OKButton.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.OKButton.UseVisualStyleBackColor = True
        AddHandler Me.OKButton.Click, AddressOf Me.OKButtonClick
        '
        'frmLUs
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        Me.AutoScaleDimensions = CType(resources.GetObject("$this.AutoScaleDimensions"), System.Drawing.SizeF)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoSize = CType(resources.GetObject("$this.AutoSize"), Boolean)
        Me.AutoSizeMode = CType(resources.GetObject("$this.AutoSizeMode"), System.Windows.Forms.AutoSizeMode)
        Me.BackgroundImage = Nothing
        Me.BackgroundImageLayout = CType(resources.GetObject("$this.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.listBox1)
        Me.Font = Nothing
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.Name = "frmLUs"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.RightToLeftLayout = CType(resources.GetObject("$this.RightToLeftLayout"), Boolean)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        AddHandler Me.Load, AddressOf Me.FrmLUsLoad
        Me.ResumeLayout(False)

    End Sub
    Private OKButton As System.Windows.Forms.Button
    Private button1 As System.Windows.Forms.Button
    Private listBox1 As System.Windows.Forms.ListBox
End Class
