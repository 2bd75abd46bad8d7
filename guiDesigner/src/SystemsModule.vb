' Loads system definitions from the JSON files in a "systems" folder beside the application into
' the shared Systems list, then links each system to its parents and registers its 16-pixel icon.
' LoadSystems must run first, because GetSystemByID and InheritParents only search what it has
' added. InheritParents copies each parent setting into the child setting keyed
' "parentID.settingID". ImageListIndex maps a system ID to that icon's position in the system
' manager's tree image list.
Imports QuameDex
Imports Newtonsoft.Json
Imports System.Reflection

Module SystemsModule
    Public Systems As New List(Of JSONSystem)
    Public SystemsPath As String = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & "systems"

    Public ImageListIndex As New Dictionary(Of String, Integer)

    Function GetSystemByID(ID As String) As JSONSystem
        Return Systems.Find(Function(s) s.ID = ID) ' Return the system or nothing
    End Function

    Sub LoadSystems()
        If Not IO.Directory.Exists(SystemsPath) Then
            MsgBox("The guiDesigner 'system' folder could not be located. Please reinstall guiDesigner.")
            WriteToLog("Missing systems folder!", True)
            Exit Sub
        End If
        ' A file that cannot be read or parsed is reported and skipped, so the remaining systems
        ' still load.
        For Each f As String In IO.Directory.GetFiles(SystemsPath, "*.json")
            Try
                Dim data As String = IO.File.ReadAllText(f)
                Systems.Add(CType(JsonConvert.DeserializeObject(data, GetType(JSONSystem)), JSONSystem))
            Catch ex As Exception
                MsgBox("Syntax error with system '" & f & "'. See log for more details.")
                WriteToLog("SYSTEM SYNTAX ERROR: '" & f & "' - " & ex.ToString, True)
            End Try
        Next
        ' Inheriting
        For Each s In Systems
            s.m_UsedAsSystemTypeOnly = True ' Disable the system persist function
            ' Inheritance runs only after every file is loaded, so a parent is found whatever
            ' order the files were read in.
            InheritParents(s)
        Next

        For Each s In Systems
            s.InitDefaults()
            ' The "16" entry of Icons is used when that file exists; otherwise the code falls back
            ' to "icon-<ID>-16.png", and a system with neither gets no ImageListIndex entry.
            If s.Icons IsNot Nothing AndAlso s.Icons("16") <> "" AndAlso IO.File.Exists(SystemsPath & IO.Path.DirectorySeparatorChar & s.Icons("16")) Then
                CommonCode.FormSystemManager.imagesTree.Images.Add(Image.FromFile(SystemsPath & IO.Path.DirectorySeparatorChar & s.Icons("16")))
                ' Add appends, so the new image sits at Count - 1; the third image added gets
                ' index 2.
                ImageListIndex.Add(s.ID, (CommonCode.FormSystemManager.imagesTree.Images.Count - 1))
            Else
                Dim systemIconFile As String = SystemsPath & IO.Path.DirectorySeparatorChar & "icon-" & s.ID & "-16.png"
                If IO.File.Exists(systemIconFile) Then
                    CommonCode.FormSystemManager.imagesTree.Images.Add(Image.FromFile(systemIconFile))
                    ImageListIndex.Add(s.ID, (CommonCode.FormSystemManager.imagesTree.Images.Count - 1))
                End If
            End If
        Next

    End Sub
    Sub InheritParents(system As JSONSystem)
        For Each parentID In system.Inherits
            Dim parent As JSONSystem = GetSystemByID(parentID)
            If parent Is Nothing Then Continue For ' Not found
            ' Grandparents are resolved first, so the parent's settings already carry their
            ' inherited values before they are copied down.
            InheritParents(parent)
            For Each ps In parent.Settings
                If ps.ID IsNot Nothing Then
                    ' The key joins parent and setting IDs, so setting "color" of parent "base" is
                    ' looked for as "base.color" in the child.
                    Dim childSetting As JSONSetting = system.GetSetting(parent.ID & "." & ps.ID)
                    If childSetting.ID <> "" Then ' Found in new system
                        ' Copy values
                        childSetting.Inherit(ps)
                    End If
                End If
            Next
        Next
    End Sub
End Module
