<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Me.lblStartNo = New System.Windows.Forms.Label
        Me.txtStartNo = New System.Windows.Forms.TextBox
        Me.lblEndNo = New System.Windows.Forms.Label
        Me.txtEndNo = New System.Windows.Forms.TextBox
        Me.lblStartDay = New System.Windows.Forms.Label
        Me.txtStartDay = New System.Windows.Forms.TextBox
        Me.lblEndDay = New System.Windows.Forms.Label
        Me.txtEndDay = New System.Windows.Forms.TextBox
        Me.rbtnNo = New System.Windows.Forms.RadioButton
        Me.rbtnDay = New System.Windows.Forms.RadioButton
        Me.lblInputFile = New System.Windows.Forms.Label
        Me.txtInputFile = New System.Windows.Forms.TextBox
        Me.lblOutputPath = New System.Windows.Forms.Label
        Me.txtOutputPath = New System.Windows.Forms.TextBox
        Me.lblOutputFile = New System.Windows.Forms.Label
        Me.txtOutputFile = New System.Windows.Forms.TextBox
        Me.btnSet = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnOutput = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblStartNo
        '
        Me.lblStartNo.AutoSize = True
        Me.lblStartNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStartNo.Location = New System.Drawing.Point(12, 15)
        Me.lblStartNo.Name = "lblStartNo"
        Me.lblStartNo.Size = New System.Drawing.Size(120, 16)
        Me.lblStartNo.TabIndex = 0
        Me.lblStartNo.Text = "開始伝票連番"
        '
        'txtStartNo
        '
        Me.txtStartNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStartNo.Location = New System.Drawing.Point(140, 12)
        Me.txtStartNo.Name = "txtStartNo"
        Me.txtStartNo.Size = New System.Drawing.Size(100, 23)
        Me.txtStartNo.TabIndex = 1
        '
        'lblEndNo
        '
        Me.lblEndNo.AutoSize = True
        Me.lblEndNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEndNo.Location = New System.Drawing.Point(262, 15)
        Me.lblEndNo.Name = "lblEndNo"
        Me.lblEndNo.Size = New System.Drawing.Size(120, 16)
        Me.lblEndNo.TabIndex = 2
        Me.lblEndNo.Text = "終了伝票連番"
        '
        'txtEndNo
        '
        Me.txtEndNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEndNo.Location = New System.Drawing.Point(390, 12)
        Me.txtEndNo.Name = "txtEndNo"
        Me.txtEndNo.Size = New System.Drawing.Size(100, 23)
        Me.txtEndNo.TabIndex = 3
        '
        'lblStartDay
        '
        Me.lblStartDay.AutoSize = True
        Me.lblStartDay.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStartDay.Location = New System.Drawing.Point(12, 50)
        Me.lblStartDay.Name = "lblStartDay"
        Me.lblStartDay.Size = New System.Drawing.Size(120, 16)
        Me.lblStartDay.TabIndex = 4
        Me.lblStartDay.Text = "開始日付"
        '
        'txtStartDay
        '
        Me.txtStartDay.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStartDay.Location = New System.Drawing.Point(140, 47)
        Me.txtStartDay.Name = "txtStartDay"
        Me.txtStartDay.Size = New System.Drawing.Size(100, 23)
        Me.txtStartDay.TabIndex = 5
        '
        'lblEndDay
        '
        Me.lblEndDay.AutoSize = True
        Me.lblEndDay.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEndDay.Location = New System.Drawing.Point(262, 50)
        Me.lblEndDay.Name = "lblEndDay"
        Me.lblEndDay.Size = New System.Drawing.Size(120, 16)
        Me.lblEndDay.TabIndex = 6
        Me.lblEndDay.Text = "終了日付"
        '
        'txtEndDay
        '
        Me.txtEndDay.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEndDay.Location = New System.Drawing.Point(390, 47)
        Me.txtEndDay.Name = "txtEndDay"
        Me.txtEndDay.Size = New System.Drawing.Size(100, 23)
        Me.txtEndDay.TabIndex = 7
        '
        'rbtnNo
        '
        Me.rbtnNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtnNo.Location = New System.Drawing.Point(140, 80)
        Me.rbtnNo.Name = "rbtnNo"
        Me.rbtnNo.Size = New System.Drawing.Size(150, 24)
        Me.rbtnNo.TabIndex = 8
        Me.rbtnNo.Text = "伝票連番で抽出"
        Me.rbtnNo.TabStop = True
        Me.rbtnNo.UseVisualStyleBackColor = True
        '
        'rbtnDay
        '
        Me.rbtnDay.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtnDay.Location = New System.Drawing.Point(300, 80)
        Me.rbtnDay.Name = "rbtnDay"
        Me.rbtnDay.Size = New System.Drawing.Size(150, 24)
        Me.rbtnDay.TabIndex = 9
        Me.rbtnDay.Text = "日付で抽出"
        Me.rbtnDay.TabStop = True
        Me.rbtnDay.UseVisualStyleBackColor = True
        '
        'lblInputFile
        '
        Me.lblInputFile.AutoSize = True
        Me.lblInputFile.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInputFile.Location = New System.Drawing.Point(12, 125)
        Me.lblInputFile.Name = "lblInputFile"
        Me.lblInputFile.Size = New System.Drawing.Size(120, 16)
        Me.lblInputFile.TabIndex = 10
        Me.lblInputFile.Text = "入力元ファイル"
        '
        'txtInputFile
        '
        Me.txtInputFile.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInputFile.Location = New System.Drawing.Point(140, 122)
        Me.txtInputFile.Name = "txtInputFile"
        Me.txtInputFile.Size = New System.Drawing.Size(350, 23)
        Me.txtInputFile.TabIndex = 11
        '
        'lblOutputPath
        '
        Me.lblOutputPath.AutoSize = True
        Me.lblOutputPath.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOutputPath.Location = New System.Drawing.Point(12, 160)
        Me.lblOutputPath.Name = "lblOutputPath"
        Me.lblOutputPath.Size = New System.Drawing.Size(120, 16)
        Me.lblOutputPath.TabIndex = 12
        Me.lblOutputPath.Text = "出力フォルダ"
        '
        'txtOutputPath
        '
        Me.txtOutputPath.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOutputPath.Location = New System.Drawing.Point(140, 157)
        Me.txtOutputPath.Name = "txtOutputPath"
        Me.txtOutputPath.Size = New System.Drawing.Size(350, 23)
        Me.txtOutputPath.TabIndex = 13
        '
        'lblOutputFile
        '
        Me.lblOutputFile.AutoSize = True
        Me.lblOutputFile.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOutputFile.Location = New System.Drawing.Point(12, 195)
        Me.lblOutputFile.Name = "lblOutputFile"
        Me.lblOutputFile.Size = New System.Drawing.Size(120, 16)
        Me.lblOutputFile.TabIndex = 14
        Me.lblOutputFile.Text = "出力先ファイル"
        '
        'txtOutputFile
        '
        Me.txtOutputFile.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOutputFile.Location = New System.Drawing.Point(140, 192)
        Me.txtOutputFile.Name = "txtOutputFile"
        Me.txtOutputFile.Size = New System.Drawing.Size(350, 23)
        Me.txtOutputFile.TabIndex = 15
        '
        'btnSet
        '
        Me.btnSet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSet.Location = New System.Drawing.Point(12, 235)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(104, 36)
        Me.btnSet.TabIndex = 16
        Me.btnSet.Text = "設定"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnImport.Location = New System.Drawing.Point(140, 235)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(104, 36)
        Me.btnImport.TabIndex = 17
        Me.btnImport.Text = "取込"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnOutput
        '
        Me.btnOutput.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOutput.Location = New System.Drawing.Point(262, 235)
        Me.btnOutput.Name = "btnOutput"
        Me.btnOutput.Size = New System.Drawing.Size(104, 36)
        Me.btnOutput.TabIndex = 18
        Me.btnOutput.Text = "出力"
        Me.btnOutput.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(12, 285)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(478, 24)
        Me.lblMessage.TabIndex = 19
        Me.lblMessage.Text = ""
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 322)
        Me.Controls.Add(Me.lblStartNo)
        Me.Controls.Add(Me.txtStartNo)
        Me.Controls.Add(Me.lblEndNo)
        Me.Controls.Add(Me.txtEndNo)
        Me.Controls.Add(Me.lblStartDay)
        Me.Controls.Add(Me.txtStartDay)
        Me.Controls.Add(Me.lblEndDay)
        Me.Controls.Add(Me.txtEndDay)
        Me.Controls.Add(Me.rbtnNo)
        Me.Controls.Add(Me.rbtnDay)
        Me.Controls.Add(Me.lblInputFile)
        Me.Controls.Add(Me.txtInputFile)
        Me.Controls.Add(Me.lblOutputPath)
        Me.Controls.Add(Me.txtOutputPath)
        Me.Controls.Add(Me.lblOutputFile)
        Me.Controls.Add(Me.txtOutputFile)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnOutput)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.ShowIcon = False
        Me.Text = "受注データ出力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStartNo As System.Windows.Forms.Label
    Friend WithEvents txtStartNo As System.Windows.Forms.TextBox
    Friend WithEvents lblEndNo As System.Windows.Forms.Label
    Friend WithEvents txtEndNo As System.Windows.Forms.TextBox
    Friend WithEvents lblStartDay As System.Windows.Forms.Label
    Friend WithEvents txtStartDay As System.Windows.Forms.TextBox
    Friend WithEvents lblEndDay As System.Windows.Forms.Label
    Friend WithEvents txtEndDay As System.Windows.Forms.TextBox
    Friend WithEvents rbtnNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDay As System.Windows.Forms.RadioButton
    Friend WithEvents lblInputFile As System.Windows.Forms.Label
    Friend WithEvents txtInputFile As System.Windows.Forms.TextBox
    Friend WithEvents lblOutputPath As System.Windows.Forms.Label
    Friend WithEvents txtOutputPath As System.Windows.Forms.TextBox
    Friend WithEvents lblOutputFile As System.Windows.Forms.Label
    Friend WithEvents txtOutputFile As System.Windows.Forms.TextBox
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnOutput As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
End Class
