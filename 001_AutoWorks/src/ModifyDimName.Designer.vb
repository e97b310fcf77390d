<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifyDimName
	Inherits System.Windows.Forms.Form

	'Form 覆寫 Dispose 以清除元件清單。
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

	'為 Windows Form 設計工具的必要項
	Private components As System.ComponentModel.IContainer

	'注意: 以下為 Windows Form 設計工具所需的程序
	'可以使用 Windows Form 設計工具進行修改。
	'請不要使用程式碼編輯器進行修改。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModifyDimName))
        Me.CheckBoxModel = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExcel = New System.Windows.Forms.CheckBox()
        Me.LAB008001 = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CheckBoxModel
        '
        Me.CheckBoxModel.AutoSize = True
        Me.CheckBoxModel.Checked = True
        Me.CheckBoxModel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxModel.Location = New System.Drawing.Point(32, 256)
        Me.CheckBoxModel.Name = "CheckBoxModel"
        Me.CheckBoxModel.Size = New System.Drawing.Size(164, 19)
        Me.CheckBoxModel.TabIndex = 1
        Me.CheckBoxModel.Text = "修改模型中尺寸名称"
        Me.CheckBoxModel.UseVisualStyleBackColor = True
        '
        'CheckBoxExcel
        '
        Me.CheckBoxExcel.AutoSize = True
        Me.CheckBoxExcel.Checked = True
        Me.CheckBoxExcel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxExcel.Location = New System.Drawing.Point(32, 290)
        Me.CheckBoxExcel.Name = "CheckBoxExcel"
        Me.CheckBoxExcel.Size = New System.Drawing.Size(164, 19)
        Me.CheckBoxExcel.TabIndex = 2
        Me.CheckBoxExcel.Text = "修正参数表尺寸全名"
        Me.CheckBoxExcel.UseVisualStyleBackColor = True
        '
        'LAB008001
        '
        Me.LAB008001.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LAB008001.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LAB008001.Location = New System.Drawing.Point(16, 21)
        Me.LAB008001.Multiline = True
        Me.LAB008001.Name = "LAB008001"
        Me.LAB008001.ReadOnly = True
        Me.LAB008001.Size = New System.Drawing.Size(605, 204)
        Me.LAB008001.TabIndex = 4
        Me.LAB008001.Text = resources.GetString("LAB008001.Text")
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(358, 328)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(106, 39)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(99, 328)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(106, 39)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ModifyDimName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 379)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LAB008001)
        Me.Controls.Add(Me.CheckBoxExcel)
        Me.Controls.Add(Me.CheckBoxModel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ModifyDimName"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ModifyDimName"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

	Friend WithEvents CheckBoxModel As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxExcel As System.Windows.Forms.CheckBox
    Friend WithEvents LAB008001 As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
