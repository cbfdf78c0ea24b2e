' Shows and edits the network profile selected in Main.ListBox1: its name, description and
' category. An unidentified-networks mode, chosen by the shared no_id flag, edits only a category.
' Load reads the current values into the form, Button2 writes them back and refreshes Main, and
' every exit path resets n and no_id. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Public Class reseaux
    ''' <summary>
    ''' Index into the Get_net_profiles array, copied from the list selection, so the list order
    ''' must match the profile array order.
    ''' </summary>
    Public n as Integer        'Index
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        n = 0
        no_id = false
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets both values even when the form is closed from the title bar, so the next opening
    ''' starts in the identified-network mode.
    ''' </summary>
    Private Sub reseaux_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        n = 0
        no_id = false
    End Sub
    Private Sub reseaux_Load(sender As Object, e As EventArgs) Handles MyBase.Load

       n = Main.ListBox1.SelectedIndex

        Dim cat As String
        Dim reg As Array

        If no_id = false then 
           reg = Get_net_profiles

            ' With no selection, the form closes before reg(n) is read.
            If Main.ListBox1.Text = "" Then
                MsgBox("Aucun réseau n'a été sélectionné. Veuillez en sélectionner un.",vbCritical)
                Me.Close()
                Exit Sub
            End If

            box_name.Text = get_profile_key(reg(n),"ProfileName")                      'Nom 
            box_descr.Text = get_profile_key(reg(n),"Description")                     'Desc
            cat = get_profile_key(reg(n),"Category")                                   'Catégorie
            LinkLabel1.Visible = True 
            box_descr.Enabled = True
            box_name.Enabled = True
            r_dom.Enabled = True
  
        Else
            box_descr.Enabled = False
            box_name.Enabled = False
            box_descr.Text = "Réseaux non identifiés"
            box_name.Text = box_descr.Text
            r_dom.Enabled  = False

            cat = get_unid_value("Category")
            LinkLabel1.Visible = False
        End If
        

        ' Codes are 0 public, 1 private and 2 domain; any other value leaves the radio buttons as
        ' designed.
        Select case cat 'On met le RadioButton en accord avec la catégorie
            Case "0"
                r_pub.Checked = True
            Case "1"
                r_priv.Checked = True
            Case "2"
                r_dom.Checked = True
        End Select

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim cat_set as String
        Dim reg As Array = Get_net_profiles

        ' Checked in the order domain, private, public, and the first checked button sets the
        ' stored code.
        If r_dom.Checked = True Then
            cat_set = "2"
        ElseIf r_priv.Checked = True Then
            cat_set = "1"
        ElseIf r_pub.Checked = True Then
            cat_set = "0"
        End If

        
        If no_id = false then 
            set_profile_key(reg(n),"Category",cat_set,"dword") '...sa catégorie
            set_profile_key(reg(n),"Description",box_descr.Text,"") '...sa description
            set_profile_key(reg(n),"ProfileName",box_name.Text,"") '...son nom

            ' Runs after the three writes, so it sees the new values.
            services("",2) 'On actualise

            'Et enfin la liste 
           Main.box_name_reseau.Text = box_name.Text
           Main.box_desc_reseau.Text = box_descr.Text
           ' Shows the category label matching the stored code.
           Main.box_cat_reseau.Text = nom_categorie(cat_set)
            'FIN Et enfin la liste 
            
            Call populate_list(Main.listbox1) 'On corrige la liste
        Else
            set_unid_value("Category",cat_set,"dword") '...sa catégorie
            services("",2) 'On actualise
            ' Cleared so the next opening edits an identified profile.
            no_id = false 

        End If

        n = 0 'On remet la valeur à 0
        Me.Close()

    End Sub

    Private Sub box_name_TextChanged(sender As Object, e As EventArgs) Handles box_name.TextChanged
        ' Saving stays disabled until a field or a category choice changes.
        Button2.Enabled = True
    End Sub

    Private Sub box_descr_TextChanged(sender As Object, e As EventArgs) Handles box_descr.TextChanged
        Button2.Enabled = True
    End Sub

    Private Sub r_priv_CheckedChanged(sender As Object, e As EventArgs) Handles r_priv.CheckedChanged
        button2.Enabled = True
    End Sub

    Private Sub r_pub_CheckedChanged(sender As Object, e As EventArgs) Handles r_pub.CheckedChanged
        button2.Enabled = True
    End Sub

    Private Sub r_dom_CheckedChanged(sender As Object, e As EventArgs) Handles r_dom.CheckedChanged
        button2.Enabled = True
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The form closes only when suppr_procedure returns vbYes for entry n.
        if suppr_procedure(n,main.ListBox1) = vbYes Then
            me.Close()
        End If
    End Sub
End Class
