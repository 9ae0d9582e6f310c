<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubDisp_Opset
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SubDisp_Opset))
        Me.Cmd_Btn1 = New System.Windows.Forms.Button()
        Me.Cmd_Btn2 = New System.Windows.Forms.Button()
        Me.CmbModel = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Cmd_Btn1
        '
        Me.Cmd_Btn1.AccessibleDescription = Nothing
        Me.Cmd_Btn1.AccessibleName = Nothing
        resources.ApplyResources(Me.Cmd_Btn1, "Cmd_Btn1")
        Me.Cmd_Btn1.BackgroundImage = Nothing
        Me.Cmd_Btn1.Font = Nothing
        Me.Cmd_Btn1.Name = "Cmd_Btn1"
        Me.Cmd_Btn1.UseVisualStyleBackColor = True
        '
        'Cmd_Btn2
        '
        Me.Cmd_Btn2.AccessibleDescription = Nothing
        Me.Cmd_Btn2.AccessibleName = Nothing
        resources.ApplyResources(Me.Cmd_Btn2, "Cmd_Btn2")
        Me.Cmd_Btn2.BackgroundImage = Nothing
        Me.Cmd_Btn2.Font = Nothing
        Me.Cmd_Btn2.Name = "Cmd_Btn2"
        Me.Cmd_Btn2.UseVisualStyleBackColor = True
        '
        'CmbModel
        '
        Me.CmbModel.AccessibleDescription = Nothing
        Me.CmbModel.AccessibleName = Nothing
        resources.ApplyResources(Me.CmbModel, "CmbModel")
        Me.CmbModel.BackgroundImage = Nothing
        Me.CmbModel.Font = Nothing
        Me.CmbModel.FormattingEnabled = True
        Me.CmbModel.Items.AddRange(New Object() {resources.GetString("CmbModel.Items"), resources.GetString("CmbModel.Items1"), resources.GetString("CmbModel.Items2"), resources.GetString("CmbModel.Items3"), resources.GetString("CmbModel.Items4"), resources.GetString("CmbModel.Items5"), resources.GetString("CmbModel.Items6"), resources.GetString("CmbModel.Items7"), resources.GetString("CmbModel.Items8"), resources.GetString("CmbModel.Items9"), resources.GetString("CmbModel.Items10"), resources.GetString("CmbModel.Items11"), resources.GetString("CmbModel.Items12"), resources.GetString("CmbModel.Items13")})
        Me.CmbModel.Name = "CmbModel"
        '
        'SubDisp_Opset
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.CmbModel)
        Me.Controls.Add(Me.Cmd_Btn2)
        Me.Controls.Add(Me.Cmd_Btn1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SubDisp_Opset"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cmd_Btn1 As System.Windows.Forms.Button
    Friend WithEvents Cmd_Btn2 As System.Windows.Forms.Button
    Friend WithEvents CmbModel As System.Windows.Forms.ComboBox
End Class
