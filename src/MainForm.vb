' Finds a game's settings file under the local application data folder, reads six settings from it
' into the form's controls, and writes edited values back. On load, ReturnOnePath and
' DirSearchFile find the file, OpenFile reads its whole text into cfgFileData, ReturnScope takes
' each value after its key, and LoadStore shows them. The Output button splices the control values
' into cfgFileData with SaveScopeTB and SaveScopeConfig and shows the result in tbOutput. Save
' then writes tbOutput's text, not cfgFileData, so any hand edits made there are kept.
Imports System.IO


Public Class MainForm

    ''' <summary>
    ''' One setting: FindString is the key plus a trailing space, Store holds the value read at
    ''' load, and DefaultStore and LowStore are the values written for the two radio-button states.
    ''' </summary>
    Public Class MetroSetting
        Public Property FindString As String
        Public Property DefaultStore As String
        Public Property UltraStore As String
        Public Property LowStore As String
        Public Property Store As String
        Public Property StoreList As List(Of String)
        Public Property StoreDict As Dictionary(Of String, String)
        Public Sub New(ByVal newFindString As String,
                       ByVal newDefaultStore As String,
                       ByVal newUltraStore As String,
                       ByVal newLowStore As String,
                       ByVal newStore As String,
                       ByVal newStoreList As List(Of String),
                       ByVal newStoreDict As Dictionary(Of String, String))
            FindString = newFindString
            DefaultStore = newDefaultStore
            UltraStore = newUltraStore
            LowStore = newLowStore
            Store = newStore
            StoreList = newStoreList
            StoreDict = newStoreDict
        End Sub
    End Class

    Private ConfigFileName As String = "user.cfg"
    ''' <summary>
    ''' Root of the recursive search; the file is looked for anywhere below this folder.
    ''' </summary>
    Private sDir As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\4A Games\Metro Redux"
    Private parentPath As String = ""
    Private FilePath As String = ""
    ''' <summary>
    ''' Whole text of the settings file with CRLF line breaks; loading reads values from it and each
    ''' Output click edits it further in place.
    ''' </summary>
    Private cfgFileData As String = ""
    ''' <summary>
    ''' The space in each key stops a longer key that starts with the same letters from matching.
    ''' </summary>
    Private r_base_fovO As New MetroSetting("r_base_fov ", "50.625", "", "", "", New List(Of String), New Dictionary(Of String, String))
    Private r_fullscreenO As New MetroSetting("r_fullscreen ", "on", "", "off", "", New List(Of String), New Dictionary(Of String, String))
    Private s_dialogs_volumeO As New MetroSetting("s_dialogs_volume ", "1.00", "", "", "", New List(Of String), New Dictionary(Of String, String))
    Private s_effects_volumeO As New MetroSetting("s_effects_volume ", "1.00", "", "", "", New List(Of String), New Dictionary(Of String, String))
    Private s_master_volumeO As New MetroSetting("s_master_volume ", "0.70", "", "", "", New List(Of String), New Dictionary(Of String, String))
    Private s_music_volumeO As New MetroSetting("s_music_volume ", "1.00", "", "", "", New List(Of String), New Dictionary(Of String, String))

    ''' <summary>
    ''' Order matters: the folder is found first, the file is looked up only in that folder's top
    ''' level, and parsing runs only when a path was found; otherwise the controls keep their
    ''' designer values.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        parentPath = ReturnOnePath(ConfigFileName, sDir)
        If My.Computer.FileSystem.DirectoryExists(parentPath) Then
            FilePath = DirSearchFile(parentPath, ConfigFileName)
        End If

        If FilePath <> "" Then
            OpenFile(FilePath, "cfg")
            r_base_fovO.Store = ReturnScope(cfgFileData, r_base_fovO.FindString, vbNewLine)
            r_fullscreenO.Store = ReturnScope(cfgFileData, r_fullscreenO.FindString, vbNewLine)
            s_dialogs_volumeO.Store = ReturnScope(cfgFileData, s_dialogs_volumeO.FindString, vbNewLine)
            s_effects_volumeO.Store = ReturnScope(cfgFileData, s_effects_volumeO.FindString, vbNewLine)
            s_master_volumeO.Store = ReturnScope(cfgFileData, s_master_volumeO.FindString, vbNewLine)
            s_music_volumeO.Store = ReturnScope(cfgFileData, s_music_volumeO.FindString, vbNewLine)
            LoadStore()
        End If
    End Sub

    ''' <summary>
    ''' Copies the parsed values into the controls. Fullscreen is on only when the value read equals
    ''' "on"; any other value, including an empty one from a missing key, checks the off button.
    ''' </summary>
    Function LoadStore()
        tbr_base_fov.Text = r_base_fovO.Store
        If r_fullscreenO.Store = r_fullscreenO.DefaultStore Then
            rbr_fullscreenon.Checked = True
        Else
            rbr_fullscreenoff.Checked = True
        End If
        tbdv.Text = s_dialogs_volumeO.Store
        tbev.Text = s_effects_volumeO.Store
        tbmv.Text = s_master_volumeO.Store
        tbmusv.Text = s_music_volumeO.Store
    End Function

    ' Receives a fileName and a rootFolderPath
    Function ReturnOnePath(ByVal fileName As String, ByVal rootFolderPath As String)
        Dim paths As List(Of String) = FindFilePathsByFileName(fileName, sDir)
        Dim returnvalue As String = ""
        For Each path In paths
            ' The match is case-sensitive and anywhere in the path; when several paths pass, the
            ' last one found wins, and with none the result stays empty.
            If Not path.Contains("backup") Then
                returnvalue = path.Substring(0, path.Length - fileName.Length - 1)
            End If
        Next
        Return returnvalue
    End Function

    ''' <summary>
    ''' Depth-first: the file directly in rootFolderPath comes before those in its subfolders, each
    ''' searched by a recursive call.
    ''' </summary>
    Private Function FindFilePathsByFileName(ByVal fileName As String, ByVal rootFolderPath As String) As List(Of String)
        Dim filePaths As New List(Of String)

        Try
            Dim candidatePath As String = Path.Combine(rootFolderPath, fileName)
            If File.Exists(candidatePath) Then
                filePaths.Add(candidatePath)
            End If

            For Each subDirectory In Directory.EnumerateDirectories(rootFolderPath)
                filePaths.AddRange(FindFilePathsByFileName(fileName, subDirectory))
            Next
        Catch ex As Exception
            ' Handle any exceptions that occur during the search
        End Try

        Return filePaths
    End Function

    ''' <summary>
    ''' Joins the full path of every top-level match; with the single file expected that is just its
    ''' path, and no match or no folder gives an empty string.
    ''' </summary>
    Function DirSearchFile(ByVal sDir As String, ByVal FileName As String)
        Dim sreturn As String = ""
        If Directory.Exists(sDir) Then
            For Each f In My.Computer.FileSystem.GetFiles(sDir, FileIO.SearchOption.SearchTopLevelOnly, FileName)
                sreturn += f

            Next
        End If

        Return sreturn
    End Function

    ''' <summary>
    ''' Results go to cfgFileData, not a return value; a missing file shows a message and leaves
    ''' cfgFileData as it was.
    ''' </summary>
    Function OpenFile(ByVal FilePath As String, ByVal fileString As String)
        If CheckFileExists(FilePath) Then
            ' "txt" and "cfg" are read the same way. Any other type leaves cfgFileData unchanged.
            ' Line breaks are read as CRLF, the break that the settings are split on.
            If fileString = "txt" Then
                Dim sr As New StreamReader(FilePath)
                cfgFileData = sr.ReadToEnd().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
                sr.Close()
            Else
                If fileString = "cfg" Then
                    Dim sr As New StreamReader(FilePath)
                    cfgFileData = sr.ReadToEnd().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
                    sr.Close()
                End If
            End If
        Else
            MsgBox(FilePath & " file does not exist!")
        End If
    End Function

    ''' <summary>
    ''' Dir returns the matched file name, or an empty string when nothing matches, so a non-empty
    ''' result means the file exists.
    ''' </summary>
    Function CheckFileExists(ByVal FilePath As String)
        Dim FileExists As Boolean = False
        If Dir(FilePath) = "" Then
            FileExists = False
        Else
            FileExists = True
        End If
        Return FileExists
    End Function

    ''' <summary>
    ''' Clears the read-only flag so the StreamWriter in btnSave_Click can open the file for
    ''' writing.
    ''' </summary>
    Function removereadonly(ByVal FilePath As String)
        Dim fileinfo = My.Computer.FileSystem.GetFileInfo(FilePath)
        fileinfo.IsReadOnly = False
        fileinfo.Attributes = fileinfo.Attributes
    End Function

    ''' <summary>
    ''' Sets the flag back after saving, so the file is left read-only.
    ''' </summary>
    Function addreadonly(ByVal FilePath As String)
        Dim fileinfo = My.Computer.FileSystem.GetFileInfo(FilePath)
        fileinfo.IsReadOnly = True
        fileinfo.Attributes = fileinfo.Attributes
    End Function

    Function ReturnScope(ByVal filedata As String, ByVal findstring1 As String, ByVal findstring2 As String)
        ' Returns the text between the first occurrence of findstring1 and the next findstring2
        ' after it, or the end of the text when none follows. With "r_base_fov 50.625" followed by
        ' a line break and the key "r_base_fov ", the start is the index plus 11 and the result is
        ' "50.625". A missing key gives an empty string.
        If filedata.IndexOf(findstring1) < 0 Then Return ""
        ' The search for the line break starts at the key, so breaks on earlier lines are skipped.
        Dim lineend As Integer = filedata.IndexOf(findstring2, filedata.IndexOf(findstring1))
        If lineend < 0 Then lineend = filedata.Length
        Return filedata.Substring(filedata.IndexOf(findstring1) + findstring1.Length, lineend - (filedata.IndexOf(findstring1) + findstring1.Length))
    End Function

    Function SaveScopeConfig(ByRef filedata As String, ByVal ws As MetroSetting, ByVal rb As String, ByVal findstring1 As String, ByVal findstring2 As String)
        Dim linea As String = ""
        Dim lineb As String = ""
        ' Keeps everything before the key and everything from the line break on, then puts the key
        ' and the new value between them, so only one value changes. Because filedata is
        ' cfgFileData passed by reference, each call edits the text left by the one before. A
        ' missing key leaves the text unchanged; with no line break after the key, the new value
        ' ends it.
        If filedata.IndexOf(findstring1) < 0 Then Exit Function
        linea = filedata.Substring(0, filedata.IndexOf(findstring1))
        If filedata.IndexOf(findstring2, filedata.IndexOf(findstring1)) >= 0 Then
            lineb = filedata.Substring(filedata.IndexOf(findstring2, filedata.IndexOf(findstring1)))
        End If
        cfgFileData = linea + ws.FindString + rb + lineb
    End Function

    ''' <summary>
    ''' Same splice as SaveScopeConfig, with the text box's text as the new value; the text is
    ''' written exactly as typed, with no check on its form.
    ''' </summary>
    Function SaveScopeTB(ByRef filedata As String, ByVal ws As MetroSetting, ByVal atb As TextBox, ByVal findstring1 As String, ByVal findstring2 As String)
        Dim linea As String = ""
        Dim lineb As String = ""
        If filedata.IndexOf(findstring1) < 0 Then Exit Function
        linea = filedata.Substring(0, filedata.IndexOf(findstring1))
        If filedata.IndexOf(findstring2, filedata.IndexOf(findstring1)) >= 0 Then
            lineb = filedata.Substring(filedata.IndexOf(findstring2, filedata.IndexOf(findstring1)))
        End If
        cfgFileData = linea + ws.FindString + atb.Text + lineb
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If FilePath <> "" Then
            If tbOutput.Text <> "" Then
                ' The flag must be cleared before the writer opens the file, and set again only
                ' after Close has flushed the text.
                removereadonly(FilePath)

                ' This constructor replaces the file's whole contents rather than appending.
                Dim sw As New StreamWriter(FilePath)

                sw.Write(tbOutput.Text)

                sw.Close()

                addreadonly(FilePath)

                lblStatus.Text = "STATUS: SAVED!"

            Else
                MsgBox("Textbox is empty. Click Output button first.")
            End If
        Else
            MsgBox(ConfigFileName & " not found.")
        End If
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        System.Diagnostics.Process.Start("https://samplesite.example/donate/")
    End Sub

    Private Sub llBELVILOR_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llBELVILOR.LinkClicked
        System.Diagnostics.Process.Start("https://www.youtube.com/channel/UC0000000000000000000000")
    End Sub

    ''' <summary>
    ''' Each click starts from the cfgFileData left by earlier clicks, so repeated clicks give the
    ''' same text as one click with the same control values.
    ''' </summary>
    Private Sub btnOutput_Click(sender As Object, e As EventArgs) Handles btnOutput.Click
        If FilePath = "" Then
            MsgBox(ConfigFileName & " not found.")
            Exit Sub
        End If
        SaveScopeTB(cfgFileData, r_base_fovO, tbr_base_fov, r_base_fovO.FindString, vbNewLine)
        If rbr_fullscreenon.Checked Then
            SaveScopeConfig(cfgFileData, r_fullscreenO, r_fullscreenO.DefaultStore, r_fullscreenO.FindString, vbNewLine)
        Else
            ' When neither button is checked, the fullscreen value in the text is left as it was.
            If rbr_fullscreenoff.Checked Then
                SaveScopeConfig(cfgFileData, r_fullscreenO, r_fullscreenO.LowStore, r_fullscreenO.FindString, vbNewLine)
            End If
        End If
        SaveScopeTB(cfgFileData, s_dialogs_volumeO, tbdv, s_dialogs_volumeO.FindString, vbNewLine)
        SaveScopeTB(cfgFileData, s_effects_volumeO, tbev, s_effects_volumeO.FindString, vbNewLine)
        SaveScopeTB(cfgFileData, s_master_volumeO, tbmv, s_master_volumeO.FindString, vbNewLine)
        SaveScopeTB(cfgFileData, s_music_volumeO, tbmusv, s_music_volumeO.FindString, vbNewLine)
        ' Shows the edited text for review; nothing reaches the file until Save is clicked.
        tbOutput.Text = cfgFileData
        lblStatus.Text = "STATUS: Settings outputted."
    End Sub
End Class
