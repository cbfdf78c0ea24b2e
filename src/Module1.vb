' Reads, edits and deletes the Windows network list profiles in the registry through the shared
' key field, which every registry helper here dereferences, so key must be set before any of them
' runs. populate_list fills a ListBox with each profile's ProfileName in subkey order.
' suppr_procedure maps a list index back to a subkey, deletes it, restarts the netprofm service
' and refills the list. The signature helpers create their fixed policy key on first use. The
' netsh helpers write a temporary batch file into appdir, run it, wait for it to end, then delete
' it. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports Microsoft.Win32
Imports System.Diagnostics
Imports System.ServiceProcess
Imports System.IO
Imports System.Text


Module Module1
    ''' <summary>
    ''' Registry root under which every helper opens its paths; it is not assigned in this module,
    ''' so the caller must set it before the first registry call.
    ''' </summary>
    Public key As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' When True, suppr_procedure shows no prompt, deletes nothing and returns an unset
    ''' MsgBoxResult.
    ''' </summary>
    Public no_id As Boolean = False
    ''' <summary>
    ''' Folder holding the temporary batch files and the netsh dump files; paths are built as appdir
    ''' + "\" + name.
    ''' </summary>
    Public appdir As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData

    Public Function UAC_need() As MsgBoxResult
        Dim reponse As MsgBoxResult = MsgBox("Network Changer a besoin d'être exécuté en tant qu'administrateur pour pouvoir fonctionner." + Chr(10) + "Voulez-vous voir comment relancer l'application en tant qu'administrateur ?" + Chr(10) + "Cliquez sur Oui pour vous les instructions, Non pour accéder à l'application et Annuler pour quitter Network Changer", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Critical)
        ' End terminates the whole application at once; Yes shows the UAC form modally and then,
        ' like No, returns the answer so the caller can carry on.
        If reponse = MsgBoxResult.Cancel Then End
        If reponse = MsgBoxResult.Yes Then
            UAC.ShowDialog()
        End If
        Return reponse
    End Function

                    '//////////////////////////////////////////////
                    '//    Réseau Profiles uniquement
                    '/////////////////////////////////////////////
                    '//   Regedit
                    '// SOFTWARE\Microsoft\Windows NT\CurrentVersion\NetworkList\Profiles
    Public Function Get_net_profiles()
        ' The order of this array is the index order that populate_list and suppr_procedure share.
        Return key.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\NetworkList\Profiles\", False).GetSubKeyNames
    End Function
    'Recupere une valeur de clé dans un profil réseau
    Public Function get_profile_key(ByVal profile As String, ByVal valeur As String)
        ' If the profile subkey does not exist, OpenSubKey returns Nothing and GetValue fails.
        Using profiles As RegistryKey = key.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\NetworkList\Profiles\", False), regedit As RegistryKey = profiles.OpenSubKey(profile)
            ' Returns the raw value object as stored, or Nothing when the value is absent; callers
            ' convert it themselves.
            Return regedit.GetValue(valeur)
        End Using
    End Function
    ' Ecris la valeur donnée a la clé donner
    'func_profil Octet/binary "REG_BINARY" Chaîne/String "REG_SZ" Double mot/dword "REG_DWORD_LITTLE_ENDIAN"
    Public Function set_profile_key(ByVal profil As String, ByVal valeur As String, ByVal data As String, Optional ByVal typereg As String = "")
        Dim type As Microsoft.Win32.RegistryValueKind
        ' An empty typereg gives String and "dword" in any case gives DWord; any other text leaves
        ' type at its default of 0.
        Select Case typereg
            Case "" : type = RegistryValueKind.String
            Case "dword" : type = RegistryValueKind.DWord
        End Select
        ' With DWord, a numeric string such as "1" is stored as the DWORD 1.
        key.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\NetworkList\Profiles\" + profil, True).SetValue(valeur, data, type)
        Return Nothing
    End Function
    'Le nom de la catégorie d'un profil réseau
    Public Function nom_categorie(ByVal cat As String)
        ' A numeric code passed in is converted to text, so 1 matches "1"; any code other than 0,
        ' 1 or 2 gives an empty string.
        Select Case cat
            Case "0"
                Return "Réseau public"
            Case "1"
                Return "Réseau privé"
            Case "2"
                Return "Réseau privé avec domaine"
        End Select
        Return ""
    End Function
    Public Function Deletenetwork(ByVal profil)
        ' The parent key is opened writable because DeleteSubKeyTree acts on it, removing the
        ' profile subkey with all its values and children.
        key.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\NetworkList\Profiles\", True).DeleteSubKeyTree(profil)
        Return Nothing
    End Function
    'Cette fonction sert à remplir la fenetre principale
    Public Function populate_list(ByVal list As ListBox)
        Dim net_profile As Array
        Dim i As String
        net_profile = Get_net_profiles()
        ' Clearing first and adding in Get_net_profiles order keeps each ListBox index equal to
        ' the position of its subkey name.
        list.Items.Clear()
        For Each i In net_profile
            Console.WriteLine(get_profile_key(i, "ProfileName"))
            list.Items.Add(get_profile_key(i, "ProfileName"))
        Next
        Return Nothing
    End Function

                    '//////////////////////////////////////////////
                    '//   Signature CLE unique
                    '/////////////////////////////////////////////
                    '// SOFTWARE\Microsoft\Windows NT\CurrentVersion\NetworkList\Signatures\
    Public Function get_unid_value(ByVal valeur As String)
        Dim regedit As RegistryKey
        regedit = key.OpenSubKey("SOFTWARE\Policies\Microsoft\Windows NT\CurrentVersion\NetworkList\Signatures\010103000F0000F0010000000F0000F0C967A3643C3AD745950DA7859209176EF5B87C875FA20DF21951640E807D7C24\", False)
        If regedit Is Nothing Then
            ' When the signature key is absent, set_unid_value creates it with valeur set to "0",
            ' so the second open finds a key to read.
            set_unid_value(valeur, "0")
            regedit = key.OpenSubKey("SOFTWARE\Policies\Microsoft\Windows NT\CurrentVersion\NetworkList\Signatures\010103000F0000F0010000000F0000F0C967A3643C3AD745950DA7859209176EF5B87C875FA20DF21951640E807D7C24\", False)
        End If
        ' The default 0 is returned when the key exists but the value is missing.
        Return regedit.GetValue(valeur, 0)
    End Function

    Public Function set_unid_value(ByVal valeur As String, ByVal data As String, Optional ByVal typereg As String = "")
        Dim regedit As RegistryKey
        Dim type As Microsoft.Win32.RegistryValueKind
        Select Case typereg
            Case "" : type = RegistryValueKind.String
            Case "dword" : type = RegistryValueKind.DWord
        End Select

        regedit = key.OpenSubKey("SOFTWARE\Policies\Microsoft\Windows NT\CurrentVersion\NetworkList\Signatures\010103000F0000F0010000000F0000F0C967A3643C3AD745950DA7859209176EF5B87C875FA20DF21951640E807D7C24\", True)
        If regedit Is Nothing Then
            ' The Signatures key is created too when missing, as on machines without network policies.
            regedit = key.CreateSubKey("SOFTWARE\Policies\Microsoft\Windows NT\CurrentVersion\NetworkList\Signatures\")
            ' CreateSubKey opens or creates the Signatures chain, then the signature subkey is
            ' created beneath it.
            regedit.CreateSubKey("010103000F0000F0010000000F0000F0C967A3643C3AD745950DA7859209176EF5B87C875FA20DF21951640E807D7C24", RegistryKeyPermissionCheck.Default)
        End If
        ' Reopening by full path makes the same write work whether the key already existed or was
        ' just created.
        key.OpenSubKey("SOFTWARE\Policies\Microsoft\Windows NT\CurrentVersion\NetworkList\Signatures\010103000F0000F0010000000F0000F0C967A3643C3AD745950DA7859209176EF5B87C875FA20DF21951640E807D7C24\", True).SetValue(valeur, data, type)
        Return Nothing
    End Function

    Public Function services(ByVal name As String, ByVal action As Int32)
        Dim netsvc As New ServiceController("netprofm")
        ' Each failing service call is skipped, so a WaitForStatus timeout or an invalid Stop does
        ' not abort the sequence and Close still runs.
        On Error Resume Next
        Select Case action
            Case 0
                ' Action 0 stops the service only when it is running.
                If netsvc.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Then netsvc.Stop()
            Case 1 And (netsvc.Status.Equals(ServiceProcess.ServiceControllerStatus.Stopped) Or netsvc.Status.Equals(ServiceProcess.ServiceControllerStatus.StopPending))
                netsvc.Start()
            Case 2
                ' Action 2 restarts the service, waiting up to three seconds at each of its three
                ' steps.
                netsvc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromSeconds(3))
                netsvc.Stop()
                netsvc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(3))
                netsvc.Start()
                netsvc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromSeconds(3))
        End Select
        netsvc.Close()
        Return Nothing
    End Function

    Public Function list_array_dir(ByVal path As String)
        ' Returns the full paths of the files directly in path, without searching subfolders.
        Return My.Computer.FileSystem.GetFiles(path, FileIO.SearchOption.SearchTopLevelOnly)
    End Function

                    '//////////////////////////////////////////////
                    '// defaut networkethernet extra systeme
                    '/////////////////////////////////////////////

                    '// QUOI: dump : fichier de configuration netshell dans programs.data
    Public Function netshDump(ByVal exitfile As String, Optional ByVal exitbat As String = "dump.bat")
        Dim batcontent As New StringBuilder
        ' Quotes are stripped because the name goes inside double quotes in the batch line, and %
        ' is doubled so cmd does not expand it; my%file"x becomes my%%filex.
        exitfile = Replace(Replace(exitfile, """", ""), "%", "%%")
        batcontent.AppendLine("@echo off")
        ' The redirect overwrites any earlier dump of that name in appdir.
        batcontent.AppendLine("netsh interface dump > """ + appdir + "\" + exitfile + """")
        File.WriteAllText(appdir + "\" + exitbat, batcontent.ToString())
        ' The batch file is deleted once netsh has ended.
        Process.Start(appdir + "\" + exitbat, 0).WaitForExit()
        My.Computer.FileSystem.DeleteFile(appdir + "\" + exitbat)
        Return Nothing
    End Function
    Public Function netshSet(ByVal profil_file As String, Optional ByVal exitbat As String = "set.bat")
        Dim batcontent As New StringBuilder
        profil_file = Replace(Replace(profil_file, """", ""), "%", "%%")
        batcontent.AppendLine("@echo off")
        ' netsh -f runs the commands held in the given file, so a dump written by netshDump can be
        ' applied back.
        batcontent.AppendLine("netsh -f """ + appdir + "\" + profil_file + """")
        File.WriteAllText(appdir + "\" + exitbat, batcontent.ToString())
        ' WaitForExit blocks the caller until the batch ends, so the file is not deleted while it
        ' runs.
        Process.Start(appdir + "\" + exitbat, 0).WaitForExit()
        My.Computer.FileSystem.DeleteFile(appdir + "\" + exitbat)
        Return Nothing
    End Function

    Public Function suppr_procedure(ByVal selected As Integer, ByVal listboxwork As ListBox)
        ' The array is read afresh, so selected points to the right subkey only while the profiles
        ' are unchanged since the list was filled.
        Dim net_profile As Array = Get_net_profiles()
        Dim reponse As MsgBoxResult
        If no_id = False Then
            reponse = MsgBox("Cette action va supprimer le réseau. Windows effectuera sa reconfiguration immédiatement après sa suppression, ceci ayant pour effet de le restaurer ces propriétés d'origines. Voulez-vous continuer ?", MsgBoxStyle.YesNo)
            If reponse = MsgBoxResult.Yes Then
                'service netprofm arreter
                Deletenetwork(net_profile(selected))
                ' The netprofm restart follows the delete, and the list is refilled only after it,
                ' so it shows the profiles as they then stand.
                services("", 2)
                populate_list(listboxwork)
            End If
        End If
        ' No, or the no_id skip, returns without any deletion.
        Return reponse
    End Function
End Module
