Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_GanZhiHechong
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_GanZhiHechong))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_SZTG = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label_Title_SizhuTG = New System.Windows.Forms.Label()
        Me.Label_Title_lyTG = New System.Windows.Forms.Label()
        Me.Label_Title_SizhuDZ = New System.Windows.Forms.Label()
        Me.Label_Title_lyDZ = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel_SZTG.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_SZTG, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(800, 450)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel_SZTG
        '
        Me.Panel_SZTG.BackColor = System.Drawing.Color.Transparent
        Me.Panel_SZTG.Controls.Add(Me.Label_Title_SizhuTG)
        Me.Panel_SZTG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_SZTG.Location = New System.Drawing.Point(4, 4)
        Me.Panel_SZTG.Name = "Panel_SZTG"
        Me.Panel_SZTG.Size = New System.Drawing.Size(792, 60)
        Me.Panel_SZTG.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label_Title_lyTG)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 71)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(792, 60)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label_Title_SizhuDZ)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(4, 138)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(792, 149)
        Me.Panel3.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.Label_Title_lyDZ)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(4, 294)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(792, 152)
        Me.Panel4.TabIndex = 3
        '
        'Label_Title_SizhuTG
        '
        Me.Label_Title_SizhuTG.AutoSize = True
        Me.Label_Title_SizhuTG.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Title_SizhuTG.Location = New System.Drawing.Point(8, 9)
        Me.Label_Title_SizhuTG.Name = "Label_Title_SizhuTG"
        Me.Label_Title_SizhuTG.Size = New System.Drawing.Size(183, 15)
        Me.Label_Title_SizhuTG.TabIndex = 0
        Me.Label_Title_SizhuTG.Text = "干支五合（四柱天干）："
        '
        'Label_Title_lyTG
        '
        Me.Label_Title_lyTG.AutoSize = True
        Me.Label_Title_lyTG.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Title_lyTG.Location = New System.Drawing.Point(8, 10)
        Me.Label_Title_lyTG.Name = "Label_Title_lyTG"
        Me.Label_Title_lyTG.Size = New System.Drawing.Size(215, 15)
        Me.Label_Title_lyTG.TabIndex = 1
        Me.Label_Title_lyTG.Text = "干支五合（流运天干引入）："
        '
        'Label_Title_SizhuDZ
        '
        Me.Label_Title_SizhuDZ.AutoSize = True
        Me.Label_Title_SizhuDZ.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Title_SizhuDZ.Location = New System.Drawing.Point(8, 9)
        Me.Label_Title_SizhuDZ.Name = "Label_Title_SizhuDZ"
        Me.Label_Title_SizhuDZ.Size = New System.Drawing.Size(183, 15)
        Me.Label_Title_SizhuDZ.TabIndex = 1
        Me.Label_Title_SizhuDZ.Text = "地支合冲（四柱地支）："
        '
        'Label_Title_lyDZ
        '
        Me.Label_Title_lyDZ.AutoSize = True
        Me.Label_Title_lyDZ.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Title_lyDZ.Location = New System.Drawing.Point(8, 13)
        Me.Label_Title_lyDZ.Name = "Label_Title_lyDZ"
        Me.Label_Title_lyDZ.Size = New System.Drawing.Size(215, 15)
        Me.Label_Title_lyDZ.TabIndex = 1
        Me.Label_Title_lyDZ.Text = "地支合冲（流运地支引入）："
        '
        'Form_GanZhiHechong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_GanZhiHechong"
        Me.Text = "干支合冲"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel_SZTG.ResumeLayout(False)
        Me.Panel_SZTG.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel_SZTG As Panel
    Friend WithEvents Label_Title_SizhuTG As Label
    Friend WithEvents Label_Title_lyDZ As Label
    Friend WithEvents Label_Title_SizhuDZ As Label
    Friend WithEvents Label_Title_lyTG As Label
End Class
End Namespace
