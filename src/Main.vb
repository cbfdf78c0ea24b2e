Imports System.Security.Principal

Public Class Main
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Assigns the shared key to HKEY_LOCAL_MACHINE before populate_list and list_configs run,
        ' so it is set before either call.
        key = Microsoft.Win32.Registry.LocalMachine
        ' UAC_need is called only when the current Windows identity is not in the built-in
        ' Administrators role; loading then goes on to fill both lists.
        If Not New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator) Then UAC_need()
        populate_list(ListBox1)
        list_configs()
    End Sub

    'Les fichiers de configuration enregistrés dans appdir
    Private Sub list_configs()
        ListBox2.Items.Clear()
        ' Only bare file names are listed, so Button4 hands netshSet a name such as "bureau.txt",
        ' and the batch it writes joins that name back onto appdir.
        For Each fichier As String In list_array_dir(appdir)
            ListBox2.Items.Add(IO.Path.GetFileName(fichier))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and -1 cannot index the profile array.
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        ' The list position is used directly as an index into Get_net_profiles(), so that array
        ' must keep the order in which ListBox1 was filled.
        Dim profil As String = Get_net_profiles()(ListBox1.SelectedIndex)
        box_name_reseau.Text = get_profile_key(profil, "ProfileName")
        box_desc_reseau.Text = get_profile_key(profil, "Description")
        ' nom_categorie turns the stored number into its label; a Category of 1 shows as "Réseau
        ' privé".
        box_cat_reseau.Text = nom_categorie(get_profile_key(profil, "Category"))
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        reseaux.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Raising no_id before the dialog opens reseaux for the unidentified-network category,
        ' with r_dom disabled. Button1 leaves no_id as it is.
        no_id = True
        reseaux.ShowDialog()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim nom As String = InputBox("Nom du fichier de configuration :", "Sauvegarder la configuration")
        ' An empty name, which is also what InputBox returns on Cancel, saves nothing.
        If nom = "" Then Exit Sub
        netshDump(nom)
        list_configs()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If ListBox2.SelectedIndex > -1 Then netshSet(ListBox2.Text)
    End Sub
End Class
