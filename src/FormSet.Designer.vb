<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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


    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.ListBox = New System.Windows.Forms.ListBox
        Me.ListBoxItem = New System.Windows.Forms.ListBox
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.rbtnGoodsList = New System.Windows.Forms.RadioButton
        Me.btnSetGoods = New System.Windows.Forms.Button
        Me.btnAddAir = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnDown
        '
        Me.btnDown.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown.Location = New System.Drawing.Point(463, 165)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(36, 36)
        Me.btnDown.TabIndex = 7
        Me.btnDown.Text = "↓"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp.Location = New System.Drawing.Point(463, 112)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(36, 36)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "↑"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'ListBox
        '
        Me.ListBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox.FormattingEnabled = True
        Me.ListBox.ItemHeight = 16
        Me.ListBox.Location = New System.Drawing.Point(281, 54)
        Me.ListBox.Name = "ListBox"
        Me.ListBox.Size = New System.Drawing.Size(176, 212)
        Me.ListBox.TabIndex = 5
        '
        'ListBoxItem
        '
        Me.ListBoxItem.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBoxItem.FormattingEnabled = True
        Me.ListBoxItem.ItemHeight = 16
        Me.ListBoxItem.Location = New System.Drawing.Point(12, 54)
        Me.ListBoxItem.Name = "ListBoxItem"
        Me.ListBoxItem.Size = New System.Drawing.Size(176, 212)
        Me.ListBoxItem.TabIndex = 2
        '
        'btnDel
        '
        Me.btnDel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDel.Location = New System.Drawing.Point(194, 165)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(73, 36)
        Me.btnDel.TabIndex = 4
        Me.btnDel.Text = "削除"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(194, 112)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(73, 36)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "追加→"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(281, 276)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 36)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.Location = New System.Drawing.Point(163, 278)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 36)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "設定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'rbtnGoodsList
        '
        Me.rbtnGoodsList.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnGoodsList.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtnGoodsList.Location = New System.Drawing.Point(281, 12)
        Me.rbtnGoodsList.Name = "rbtnGoodsList"
        Me.rbtnGoodsList.Size = New System.Drawing.Size(104, 36)
        Me.rbtnGoodsList.TabIndex = 0
        Me.rbtnGoodsList.TabStop = True
        Me.rbtnGoodsList.Text = "商品一覧"
        Me.rbtnGoodsList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnGoodsList.UseVisualStyleBackColor = True
        '
        'btnSetGoods
        '
        Me.btnSetGoods.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSetGoods.Location = New System.Drawing.Point(391, 12)
        Me.btnSetGoods.Name = "btnSetGoods"
        Me.btnSetGoods.Size = New System.Drawing.Size(104, 36)
        Me.btnSetGoods.TabIndex = 1
        Me.btnSetGoods.Text = "設定商品"
        Me.btnSetGoods.UseVisualStyleBackColor = True
        '
        'btnAddAir
        '
        Me.btnAddAir.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAddAir.Location = New System.Drawing.Point(194, 230)
        Me.btnAddAir.Name = "btnAddAir"
        Me.btnAddAir.Size = New System.Drawing.Size(73, 36)
        Me.btnAddAir.TabIndex = 10
        Me.btnAddAir.Text = "空白→"
        Me.btnAddAir.UseVisualStyleBackColor = True
        '
        'FormSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(518, 326)
        Me.Controls.Add(Me.btnAddAir)
        Me.Controls.Add(Me.rbtnGoodsList)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSetGoods)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.ListBoxItem)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.ListBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSet"
        Me.ShowIcon = False
        Me.Text = "設定"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents ListBox As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxItem As System.Windows.Forms.ListBox
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rbtnGoodsList As System.Windows.Forms.RadioButton
    Friend WithEvents btnSetGoods As System.Windows.Forms.Button
    Friend WithEvents btnAddAir As System.Windows.Forms.Button
End Class
