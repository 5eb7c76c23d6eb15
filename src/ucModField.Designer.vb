<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucModField
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.chkFieldSetEnable = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDefaultFieldGain = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCurrentFieldGain = New System.Windows.Forms.Label()
        Me.grdHeadList = New System.Windows.Forms.DataGridView()
        Me.HeadNumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GainFCTRDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadListItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblHeadNum = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.grdHeadList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadListItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkFieldSetEnable
        '
        Me.chkFieldSetEnable.AutoSize = True
        Me.chkFieldSetEnable.Location = New System.Drawing.Point(451, 43)
        Me.chkFieldSetEnable.Name = "chkFieldSetEnable"
        Me.chkFieldSetEnable.Size = New System.Drawing.Size(189, 17)
        Me.chkFieldSetEnable.TabIndex = 36
        Me.chkFieldSetEnable.Text = "Enable Setting Field Gain By Head"
        Me.chkFieldSetEnable.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(448, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Default Field Gain"
        '
        'lblDefaultFieldGain
        '
        Me.lblDefaultFieldGain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDefaultFieldGain.Location = New System.Drawing.Point(451, 98)
        Me.lblDefaultFieldGain.Name = "lblDefaultFieldGain"
        Me.lblDefaultFieldGain.Size = New System.Drawing.Size(150, 44)
        Me.lblDefaultFieldGain.TabIndex = 38
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(543, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Current Field Gain"
        '
        'lblCurrentFieldGain
        '
        Me.lblCurrentFieldGain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrentFieldGain.Location = New System.Drawing.Point(543, 189)
        Me.lblCurrentFieldGain.Name = "lblCurrentFieldGain"
        Me.lblCurrentFieldGain.Size = New System.Drawing.Size(149, 44)
        Me.lblCurrentFieldGain.TabIndex = 40
        '
        'grdHeadList
        '
        Me.grdHeadList.AllowUserToAddRows = False
        Me.grdHeadList.AllowUserToDeleteRows = False
        Me.grdHeadList.AllowUserToResizeRows = False
        Me.grdHeadList.AutoGenerateColumns = False
        Me.grdHeadList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdHeadList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HeadNumDataGridViewTextBoxColumn, Me.GainFCTRDataGridViewTextBoxColumn})
        Me.grdHeadList.DataSource = Me.HeadListItemBindingSource
        Me.grdHeadList.Location = New System.Drawing.Point(3, 3)
        Me.grdHeadList.Name = "grdHeadList"
        Me.grdHeadList.RowHeadersWidth = 25
        Me.grdHeadList.Size = New System.Drawing.Size(350, 575)
        Me.grdHeadList.TabIndex = 41
        '
        'HeadNumDataGridViewTextBoxColumn
        '
        Me.HeadNumDataGridViewTextBoxColumn.DataPropertyName = "HeadNum"
        Me.HeadNumDataGridViewTextBoxColumn.HeaderText = "Head #"
        Me.HeadNumDataGridViewTextBoxColumn.Name = "HeadNumDataGridViewTextBoxColumn"
        Me.HeadNumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'GainFCTRDataGridViewTextBoxColumn
        '
        Me.GainFCTRDataGridViewTextBoxColumn.DataPropertyName = "GainFCTR"
        Me.GainFCTRDataGridViewTextBoxColumn.HeaderText = "Field Gain Cor fctr"
        Me.GainFCTRDataGridViewTextBoxColumn.Name = "GainFCTRDataGridViewTextBoxColumn"
        Me.GainFCTRDataGridViewTextBoxColumn.Width = 150
        '
        'HeadListItemBindingSource
        '
        Me.HeadListItemBindingSource.DataSource = GetType(ModField.clsModField.HeadListItem)
        '
        'lblHeadNum
        '
        Me.lblHeadNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeadNum.Location = New System.Drawing.Point(451, 189)
        Me.lblHeadNum.Name = "lblHeadNum"
        Me.lblHeadNum.Size = New System.Drawing.Size(77, 44)
        Me.lblHeadNum.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(448, 162)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Current Head #"
        '
        'ucModField
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdHeadList)
        Me.Controls.Add(Me.lblHeadNum)
        Me.Controls.Add(Me.lblCurrentFieldGain)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblDefaultFieldGain)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkFieldSetEnable)
        Me.Name = "ucModField"
        Me.Size = New System.Drawing.Size(915, 581)
        CType(Me.grdHeadList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadListItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkFieldSetEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblDefaultFieldGain As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentFieldGain As System.Windows.Forms.Label
    Friend WithEvents grdHeadList As System.Windows.Forms.DataGridView
    Friend WithEvents HeadListItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblHeadNum As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents HeadNumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GainFCTRDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
