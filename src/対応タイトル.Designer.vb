<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 対応タイトル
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView_タイトル = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'ListView_タイトル
        '
        Me.ListView_タイトル.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_タイトル.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView_タイトル.FullRowSelect = True
        Me.ListView_タイトル.GridLines = True
        Me.ListView_タイトル.HideSelection = False
        Me.ListView_タイトル.Location = New System.Drawing.Point(8, 8)
        Me.ListView_タイトル.MultiSelect = False
        Me.ListView_タイトル.Name = "ListView_タイトル"
        Me.ListView_タイトル.Size = New System.Drawing.Size(384, 400)
        Me.ListView_タイトル.TabIndex = 0
        Me.ListView_タイトル.UseCompatibleStateImageBehavior = False
        Me.ListView_タイトル.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "機種"
        Me.ColumnHeader1.Width = 44
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "タイトル"
        Me.ColumnHeader2.Width = 316
        '
        '対応タイトル
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 416)
        Me.Controls.Add(Me.ListView_タイトル)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "対応タイトル"
        Me.Text = "対応タイトル"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView_タイトル As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
