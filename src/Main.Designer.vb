<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.box_name_reseau = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.box_desc_reseau = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.box_cat_reseau = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(200, 225)
        Me.ListBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(225, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nom :"
        '
        'box_name_reseau
        '
        Me.box_name_reseau.Location = New System.Drawing.Point(320, 12)
        Me.box_name_reseau.Name = "box_name_reseau"
        Me.box_name_reseau.ReadOnly = True
        Me.box_name_reseau.Size = New System.Drawing.Size(230, 20)
        Me.box_name_reseau.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(225, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Description :"
        '
        'box_desc_reseau
        '
        Me.box_desc_reseau.Location = New System.Drawing.Point(320, 38)
        Me.box_desc_reseau.Name = "box_desc_reseau"
        Me.box_desc_reseau.ReadOnly = True
        Me.box_desc_reseau.Size = New System.Drawing.Size(230, 20)
        Me.box_desc_reseau.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(225, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Catégorie :"
        '
        'box_cat_reseau
        '
        Me.box_cat_reseau.Location = New System.Drawing.Point(320, 64)
        Me.box_cat_reseau.Name = "box_cat_reseau"
        Me.box_cat_reseau.ReadOnly = True
        Me.box_cat_reseau.Size = New System.Drawing.Size(230, 20)
        Me.box_cat_reseau.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(225, 95)
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Size = New System.Drawing.Size(160, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Modifier le réseau"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(390, 95)
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Size = New System.Drawing.Size(160, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Réseaux non identifiés"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(225, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(325, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Configurations enregistrées :"
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(225, 147)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(325, 56)
        Me.ListBox2.TabIndex = 10
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(225, 214)
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Size = New System.Drawing.Size(160, 23)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Sauvegarder"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(390, 214)
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Size = New System.Drawing.Size(160, 23)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Restaurer"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 249)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.box_cat_reseau)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.box_desc_reseau)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.box_name_reseau)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.Text = "Network Changer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Label1 As Label
    Friend WithEvents box_name_reseau As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents box_desc_reseau As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents box_cat_reseau As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
End Class
