<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubDisp_Com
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SubDisp_Com))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.ComboBox8 = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.AccessibleDescription = Nothing
        Me.ComboBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.BackgroundImage = Nothing
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = Nothing
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {resources.GetString("ComboBox1.Items"), resources.GetString("ComboBox1.Items1"), resources.GetString("ComboBox1.Items2"), resources.GetString("ComboBox1.Items3"), resources.GetString("ComboBox1.Items4"), resources.GetString("ComboBox1.Items5"), resources.GetString("ComboBox1.Items6"), resources.GetString("ComboBox1.Items7")})
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Button1
        '
        Me.Button1.AccessibleDescription = Nothing
        Me.Button1.AccessibleName = Nothing
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackgroundImage = Nothing
        Me.Button1.Font = Nothing
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.AccessibleDescription = Nothing
        Me.Button2.AccessibleName = Nothing
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.BackgroundImage = Nothing
        Me.Button2.Font = Nothing
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.AccessibleDescription = Nothing
        Me.GroupBox7.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.BackgroundImage = Nothing
        Me.GroupBox7.Controls.Add(Me.ComboBox7)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'ComboBox7
        '
        Me.ComboBox7.AccessibleDescription = Nothing
        Me.ComboBox7.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboBox7, "ComboBox7")
        Me.ComboBox7.BackgroundImage = Nothing
        Me.ComboBox7.Font = Nothing
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {resources.GetString("ComboBox7.Items"), resources.GetString("ComboBox7.Items1"), resources.GetString("ComboBox7.Items2"), resources.GetString("ComboBox7.Items3"), resources.GetString("ComboBox7.Items4"), resources.GetString("ComboBox7.Items5"), resources.GetString("ComboBox7.Items6"), resources.GetString("ComboBox7.Items7"), resources.GetString("ComboBox7.Items8"), resources.GetString("ComboBox7.Items9"), resources.GetString("ComboBox7.Items10"), resources.GetString("ComboBox7.Items11"), resources.GetString("ComboBox7.Items12"), resources.GetString("ComboBox7.Items13"), resources.GetString("ComboBox7.Items14"), resources.GetString("ComboBox7.Items15")})
        Me.ComboBox7.Name = "ComboBox7"
        '
        'GroupBox8
        '
        Me.GroupBox8.AccessibleDescription = Nothing
        Me.GroupBox8.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.BackgroundImage = Nothing
        Me.GroupBox8.Controls.Add(Me.ComboBox8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'ComboBox8
        '
        Me.ComboBox8.AccessibleDescription = Nothing
        Me.ComboBox8.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboBox8, "ComboBox8")
        Me.ComboBox8.BackgroundImage = Nothing
        Me.ComboBox8.Font = Nothing
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {resources.GetString("ComboBox8.Items"), resources.GetString("ComboBox8.Items1"), resources.GetString("ComboBox8.Items2"), resources.GetString("ComboBox8.Items3"), resources.GetString("ComboBox8.Items4"), resources.GetString("ComboBox8.Items5"), resources.GetString("ComboBox8.Items6"), resources.GetString("ComboBox8.Items7"), resources.GetString("ComboBox8.Items8"), resources.GetString("ComboBox8.Items9"), resources.GetString("ComboBox8.Items10"), resources.GetString("ComboBox8.Items11"), resources.GetString("ComboBox8.Items12"), resources.GetString("ComboBox8.Items13"), resources.GetString("ComboBox8.Items14"), resources.GetString("ComboBox8.Items15"), resources.GetString("ComboBox8.Items16"), resources.GetString("ComboBox8.Items17"), resources.GetString("ComboBox8.Items18"), resources.GetString("ComboBox8.Items19"), resources.GetString("ComboBox8.Items20"), resources.GetString("ComboBox8.Items21"), resources.GetString("ComboBox8.Items22"), resources.GetString("ComboBox8.Items23"), resources.GetString("ComboBox8.Items24"), resources.GetString("ComboBox8.Items25"), resources.GetString("ComboBox8.Items26"), resources.GetString("ComboBox8.Items27"), resources.GetString("ComboBox8.Items28"), resources.GetString("ComboBox8.Items29"), resources.GetString("ComboBox8.Items30"), resources.GetString("ComboBox8.Items31"), resources.GetString("ComboBox8.Items32"), resources.GetString("ComboBox8.Items33"), resources.GetString("ComboBox8.Items34"), resources.GetString("ComboBox8.Items35"), resources.GetString("ComboBox8.Items36"), resources.GetString("ComboBox8.Items37"), resources.GetString("ComboBox8.Items38"), resources.GetString("ComboBox8.Items39"), resources.GetString("ComboBox8.Items40"), resources.GetString("ComboBox8.Items41"), resources.GetString("ComboBox8.Items42"), resources.GetString("ComboBox8.Items43"), resources.GetString("ComboBox8.Items44"), resources.GetString("ComboBox8.Items45"), resources.GetString("ComboBox8.Items46"), resources.GetString("ComboBox8.Items47"), resources.GetString("ComboBox8.Items48"), resources.GetString("ComboBox8.Items49"), resources.GetString("ComboBox8.Items50"), resources.GetString("ComboBox8.Items51"), resources.GetString("ComboBox8.Items52"), resources.GetString("ComboBox8.Items53"), resources.GetString("ComboBox8.Items54"), resources.GetString("ComboBox8.Items55"), resources.GetString("ComboBox8.Items56"), resources.GetString("ComboBox8.Items57"), resources.GetString("ComboBox8.Items58"), resources.GetString("ComboBox8.Items59"), resources.GetString("ComboBox8.Items60"), resources.GetString("ComboBox8.Items61"), resources.GetString("ComboBox8.Items62"), resources.GetString("ComboBox8.Items63"), resources.GetString("ComboBox8.Items64"), resources.GetString("ComboBox8.Items65"), resources.GetString("ComboBox8.Items66"), resources.GetString("ComboBox8.Items67"), resources.GetString("ComboBox8.Items68"), resources.GetString("ComboBox8.Items69"), resources.GetString("ComboBox8.Items70"), resources.GetString("ComboBox8.Items71"), resources.GetString("ComboBox8.Items72"), resources.GetString("ComboBox8.Items73"), resources.GetString("ComboBox8.Items74"), resources.GetString("ComboBox8.Items75"), resources.GetString("ComboBox8.Items76"), resources.GetString("ComboBox8.Items77"), resources.GetString("ComboBox8.Items78"), resources.GetString("ComboBox8.Items79"), resources.GetString("ComboBox8.Items80"), resources.GetString("ComboBox8.Items81"), resources.GetString("ComboBox8.Items82"), resources.GetString("ComboBox8.Items83"), resources.GetString("ComboBox8.Items84"), resources.GetString("ComboBox8.Items85"), resources.GetString("ComboBox8.Items86"), resources.GetString("ComboBox8.Items87"), resources.GetString("ComboBox8.Items88"), resources.GetString("ComboBox8.Items89"), resources.GetString("ComboBox8.Items90"), resources.GetString("ComboBox8.Items91"), resources.GetString("ComboBox8.Items92"), resources.GetString("ComboBox8.Items93"), resources.GetString("ComboBox8.Items94"), resources.GetString("ComboBox8.Items95"), resources.GetString("ComboBox8.Items96"), resources.GetString("ComboBox8.Items97"), resources.GetString("ComboBox8.Items98"), resources.GetString("ComboBox8.Items99"), resources.GetString("ComboBox8.Items100")})
        Me.ComboBox8.Name = "ComboBox8"
        '
        'SubDisp_Com
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SubDisp_Com"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
End Class
