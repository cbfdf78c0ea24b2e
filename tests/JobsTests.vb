' The jobs of Network Changer through its own forms, on the registry store that MONO_REGISTRY_PATH
' names (see README). Two profiles: {A} "Maison", private, and {B} "Gare", public.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance for each test, so every test starts from the two profiles and a
''' fresh Main, and Dispose closes every window afterwards. Parallel runs are off because all tests
''' share one registry store and the program's default forms.
''' </summary>
Public Class JobsTests
    Implements IDisposable

    Const Profiles As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\NetworkList\Profiles"
    Const Signatures As String = "SOFTWARE\Policies\Microsoft\Windows NT\CurrentVersion\NetworkList\Signatures"
    ''' <summary>
    ''' Key under which reseaux stores the category chosen for an unidentified network. The name is
    ''' used exactly as written.
    ''' </summary>
    Const Signature As String = Signatures & "\010103000F0000F0010000000F0000F0C967A3643C3AD745950DA7859209176EF5B87C875FA20DF21951640E807D7C24"
    Dim main As NetworkChanger.Main

    Public Sub New()
        ' With False, a missing key does not throw, and any profiles left by an earlier test are
        ' removed.
        Registry.LocalMachine.DeleteSubKeyTree(Profiles, False)
        ' Category 1 is read back as private and 0 as public, as Pick_ShowsTheProfile and
        ' Category_RadioButtonFromTheStoredValueAndBack check.
        For Each p In {({"{A}", "Maison", "Réseau de la maison", 1}), ({"{B}", "Gare", "Wi-Fi public", 0})}
            Using k = Registry.LocalMachine.CreateSubKey(Profiles & "\" & p(0))
                k.SetValue("ProfileName", p(1))
                k.SetValue("Description", p(2))
                k.SetValue("Category", p(3), RegistryValueKind.DWord)
            End Using
        Next
        ' My.Forms returns the same default instance the program itself uses. Show runs Main_Load,
        ' which fills ListBox1.
        main = NetworkChanger.My.MyProject.Forms.Main
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a copy first, because closing a form removes it from OpenForms during the
        ' loop.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub

    Private Function Names() As String()
        ' Sorted because the list follows the order of registry enumeration.
        Return main.ListBox1.Items.Cast(Of String).OrderBy(Function(s) s).ToArray()
    End Function

    Private Function Profile(id As String, valeur As String) As Object
        Return Registry.LocalMachine.OpenSubKey(Profiles & "\" & id).GetValue(valeur)
    End Function

    Private Function OpenReseaux(Optional selected As String = Nothing) As NetworkChanger.reseaux
        ' The selection is set on Main first, because reseaux edits whichever profile Main has
        ' selected; Nothing clears it.
        main.ListBox1.SelectedItem = selected
        Dim f = NetworkChanger.My.MyProject.Forms.reseaux
        f.Show()
        Return f
    End Function

    <Fact>
    Sub Start_ListsTheProfiles()
        Assert.Equal({"Gare", "Maison"}, Names())
    End Sub

    <Fact>
    Sub Pick_ShowsTheProfile()
        main.ListBox1.SelectedItem = "Maison"
        Assert.Equal("Maison", main.box_name_reseau.Text)
        Assert.Equal("Réseau de la maison", main.box_desc_reseau.Text)
        Assert.Equal("Réseau privé", main.box_cat_reseau.Text)
    End Sub

    <Fact>
    Sub Edit_WritesTheProfileAndMainShowsIt()
        Dim f = OpenReseaux("Gare")
        f.box_name.Text = "Gare du Nord"
        f.box_descr.Text = "Hall"
        f.r_priv.Checked = True
        f.Button2.PerformClick()
        Assert.Equal({"Gare du Nord", "Hall", 1}, {Profile("{B}", "ProfileName"), Profile("{B}", "Description"), Profile("{B}", "Category")})
        Assert.Equal({"Gare du Nord", "Hall", "Réseau privé"}, {main.box_name_reseau.Text, main.box_desc_reseau.Text, main.box_cat_reseau.Text})
        Assert.Equal({"Gare du Nord", "Maison"}, Names())
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub Category_RadioButtonFromTheStoredValueAndBack()
        ' The radios run pub, priv, dom for stored values 0, 1, 2. For cat = 2, r_dom must be
        ' checked; then (2+1) Mod 3 = 0 picks r_pub, and 0 is written back.
        For cat = 0 To 2
            Registry.LocalMachine.OpenSubKey(Profiles & "\{A}", True).SetValue("Category", cat, RegistryValueKind.DWord)
            Dim f = OpenReseaux("Maison")
            Dim radios = {f.r_pub, f.r_priv, f.r_dom}
            Assert.Equal(cat, Array.FindIndex(radios, Function(r) r.Checked))
            radios((cat + 1) Mod 3).Checked = True
            f.Button2.PerformClick()
            Assert.Equal((cat + 1) Mod 3, Profile("{A}", "Category"))
        Next
    End Sub

    <Fact>
    Sub Unidentified_CategoryLandsUnderTheSignatureKey()
        ' As on a machine without network policies: no Signatures key.
        Registry.LocalMachine.DeleteSubKeyTree(Signatures, False)
        ' Set before each opening, as Button2 does.
        no_id = True
        Dim f = OpenReseaux()
        Assert.False(f.r_dom.Enabled)
        Assert.True(f.r_pub.Checked)
        f.r_priv.Checked = True
        f.Button2.PerformClick()
        ' Read as the program opens it: Mono keeps "key\" apart from "key" until it saves the store.
        Assert.Equal(1, Registry.LocalMachine.OpenSubKey(Signature & "\").GetValue("Category"))
        no_id = True
        Dim g = OpenReseaux()
        Assert.True(g.r_priv.Checked)
        g.Close()
        ' Opened by Main, modal, then cancelled: the window is kept, and must serve a profile whole.
        Answer(1)
        main.Button2.PerformClick()
        g = OpenReseaux("Maison")
        Assert.True(g.box_name.Enabled AndAlso g.box_descr.Enabled AndAlso g.r_dom.Enabled)
    End Sub

    ' Clicks button n of the next modal window (message box: 0 Oui, 1 Non; reseaux: 1 Annuler), from inside its modal loop.
    Private Sub Answer(n As Integer)
        ' The modal call blocks this thread, but WinForms timer ticks still run in the modal
        ' message loop. The timer polls every 100 ms, and LastOrDefault takes the newest modal
        ' window.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim boite = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(b) b.Modal)
                               ' If no modal window is up yet, the timer waits for the next tick.
                               If boite Is Nothing Then Exit Sub
                               ' The timer is disposed before clicking, so each call clicks once.
                               t.Dispose()
                               boite.Controls.OfType(Of Button)().ElementAt(n).PerformClick()
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Sub Delete_AsksThenRemovesTheProfile()
        Dim f = OpenReseaux("Gare")
        ' OnLinkClicked is protected, so reflection calls it with the first link, raising
        ' LinkClicked as a real click would.
        Dim link = Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.LinkLabel1, {New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0))})
        ' Non first: the key and the window must survive. Then Oui deletes the key and closes the
        ' form.
        Answer(1)
        link()
        Assert.NotNull(Registry.LocalMachine.OpenSubKey(Profiles & "\{B}"))
        Assert.False(f.IsDisposed)
        Answer(0)
        link()
        Assert.Null(Registry.LocalMachine.OpenSubKey(Profiles & "\{B}"))
        Assert.Equal({"Maison"}, Names())
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub Uac_ShowsItsPictureAndButton1GoesOn()
        Dim u = NetworkChanger.My.MyProject.Forms.UAC
        u.Show()
        Assert.NotNull(u.PictureBox1.Image)
        u.Button1.PerformClick()
        Assert.True(u.IsDisposed)
    End Sub

    ' netsh and cmd are Windows': here Process.Start of the batch file fails, after it is written.
    <Fact>
    Sub Save_WritesTheNetshDumpBatch()
        ' The name holds a quote and a percent sign: a"b%c.txt is written as ab%%c.txt, with the
        ' quote dropped and % doubled as batch syntax needs.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() netshDump("a""b%c.txt"))
        ' CR characters are stripped so the check does not depend on line endings.
        Assert.Equal("@echo off" & vbLf & "netsh interface dump > """ & appdir & "\ab%%c.txt""" & vbLf, IO.File.ReadAllText(appdir & "\dump.bat").Replace(vbCr, ""))
    End Sub

    <Fact>
    Sub Restore_ListsTheSavedFilesAndWritesTheNetshBatch()
        IO.File.WriteAllText(appdir & "\bureau.txt", "")
        ' Main is reopened because ListBox2 is only filled in Main_Load. Closing disposes the
        ' default instance, so My.Forms creates a new one.
        main.Close()
        main = NetworkChanger.My.MyProject.Forms.Main
        main.Show()
        main.ListBox2.SelectedItem = "bureau.txt"
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() main.Button4.PerformClick())
        Assert.Equal("@echo off" & vbLf & "netsh -f """ & appdir & "\bureau.txt""" & vbLf, IO.File.ReadAllText(appdir & "\set.bat").Replace(vbCr, ""))
    End Sub
End Class
