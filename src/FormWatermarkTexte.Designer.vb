<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormWatermarkTexte
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWatermarkTexte))
        Me.TableLayoutPanel_principal = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel_bouton = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_valider = New System.Windows.Forms.Button()
        Me.TextBox_watermark = New System.Windows.Forms.TextBox()
        Me.Label_mode = New System.Windows.Forms.Label()
        Me.Label_texte = New System.Windows.Forms.Label()
        Me.ComboBox_mode = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel_principal.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel_bouton.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel_principal
        '
        Me.TableLayoutPanel_principal.ColumnCount = 3
        Me.TableLayoutPanel_principal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel_principal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_principal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel_principal.Controls.Add(Me.TableLayoutPanel1, 1, 1)
        Me.TableLayoutPanel_principal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_principal.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_principal.Name = "TableLayoutPanel_principal"
        Me.TableLayoutPanel_principal.RowCount = 3
        Me.TableLayoutPanel_principal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel_principal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_principal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel_principal.Size = New System.Drawing.Size(405, 189)
        Me.TableLayoutPanel_principal.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel_bouton, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_watermark, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_mode, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_texte, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox_mode, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(389, 173)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel_bouton
        '
        Me.TableLayoutPanel_bouton.ColumnCount = 3
        Me.TableLayoutPanel_bouton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_bouton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 188.0!))
        Me.TableLayoutPanel_bouton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_bouton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_bouton.Controls.Add(Me.Button_valider, 1, 0)
        Me.TableLayoutPanel_bouton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_bouton.Location = New System.Drawing.Point(153, 96)
        Me.TableLayoutPanel_bouton.Name = "TableLayoutPanel_bouton"
        Me.TableLayoutPanel_bouton.RowCount = 1
        Me.TableLayoutPanel_bouton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_bouton.Size = New System.Drawing.Size(233, 74)
        Me.TableLayoutPanel_bouton.TabIndex = 2
        '
        'Button_valider
        '
        Me.Button_valider.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_valider.BackgroundImage = My.Resources.Resources.ok
        Me.Button_valider.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_valider.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_valider.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Button_valider.FlatAppearance.BorderSize = 0
        Me.Button_valider.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.Button_valider.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.Button_valider.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_valider.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_valider.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Button_valider.Location = New System.Drawing.Point(25, 3)
        Me.Button_valider.Name = "Button_valider"
        Me.Button_valider.Size = New System.Drawing.Size(182, 68)
        Me.Button_valider.TabIndex = 1
        Me.Button_valider.Text = "Générer"
        Me.Button_valider.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_valider.UseVisualStyleBackColor = False
        '
        'TextBox_watermark
        '
        Me.TextBox_watermark.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_watermark.BackColor = System.Drawing.Color.LightGray
        Me.TextBox_watermark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_watermark.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_watermark.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox_watermark.Location = New System.Drawing.Point(153, 47)
        Me.TextBox_watermark.Name = "TextBox_watermark"
        Me.TextBox_watermark.Size = New System.Drawing.Size(233, 26)
        Me.TextBox_watermark.TabIndex = 0
        '
        'Label_mode
        '
        Me.Label_mode.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_mode.AutoSize = True
        Me.Label_mode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_mode.ForeColor = System.Drawing.Color.LightGray
        Me.Label_mode.Location = New System.Drawing.Point(3, 10)
        Me.Label_mode.Name = "Label_mode"
        Me.Label_mode.Size = New System.Drawing.Size(144, 20)
        Me.Label_mode.TabIndex = 3
        Me.Label_mode.Text = "Mode"
        '
        'Label_texte
        '
        Me.Label_texte.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_texte.AutoSize = True
        Me.Label_texte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_texte.ForeColor = System.Drawing.Color.LightGray
        Me.Label_texte.Location = New System.Drawing.Point(3, 50)
        Me.Label_texte.Name = "Label_texte"
        Me.Label_texte.Size = New System.Drawing.Size(144, 20)
        Me.Label_texte.TabIndex = 4
        Me.Label_texte.Text = "Texte"
        '
        'ComboBox_mode
        '
        Me.ComboBox_mode.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ComboBox_mode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox_mode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_mode.ForeColor = System.Drawing.Color.LightGray
        Me.ComboBox_mode.FormattingEnabled = True
        Me.ComboBox_mode.Items.AddRange(New Object() {"Transparent", "Rouge", "Blanc"})
        Me.ComboBox_mode.Location = New System.Drawing.Point(153, 3)
        Me.ComboBox_mode.Name = "ComboBox_mode"
        Me.ComboBox_mode.Size = New System.Drawing.Size(233, 28)
        Me.ComboBox_mode.TabIndex = 5
        '
        'FormWatermarkTexte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(405, 189)
        Me.Controls.Add(Me.TableLayoutPanel_principal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWatermarkTexte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Watermark Texte"
        Me.TableLayoutPanel_principal.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel_bouton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel_principal As TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TextBox_watermark As TextBox
    Friend WithEvents Button_valider As Button
    Friend WithEvents TableLayoutPanel_bouton As TableLayoutPanel
    Friend WithEvents Label_mode As Label
    Friend WithEvents Label_texte As Label
    Friend WithEvents ComboBox_mode As ComboBox
End Class
