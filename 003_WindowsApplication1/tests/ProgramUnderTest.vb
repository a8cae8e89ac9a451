''' <summary>
''' Starts the form main as the program does, on a config.ini written beside the exe and a scenery
''' tree made in a temporary folder, and clicks its controls.
''' </summary>
Friend Module ProgramUnderTest

    ''' <summary>The scenery trees made so far, for the tests to delete.</summary>
    Friend Sceneries As New List(Of String)

    ''' <summary>
    ''' Makes a scenery tree holding the given files (Windows paths below the tree); each file holds
    ''' its own path, so a copy shows where it came from.
    ''' </summary>
    Function MakeScenery(ByVal ParamArray files() As String) As String
        Dim root As String = IO.Path.Combine(IO.Path.GetTempPath(), "scenery-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(root)
        Sceneries.Add(root)
        For Each file As String In files
            Dim fullPath As String = IO.Path.Combine(root, file.Replace("\", "/"))
            Directory.CreateDirectory(IO.Path.GetDirectoryName(fullPath))
            IO.File.WriteAllText(fullPath, file)
        Next
        Return root
    End Function

    ''' <summary>What a file of the tree holds, or Nothing where there is none.</summary>
    Function Content(ByVal scenery As String, ByVal file As String) As String
        Dim fullPath As String = IO.Path.Combine(scenery, file.Replace("\", "/"))
        If IO.File.Exists(fullPath) Then Return IO.File.ReadAllText(fullPath)
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes a file of the tree and holds it open without sharing, as a program that uses it
    ''' would, until the result is disposed.
    ''' </summary>
    Function InUse(ByVal scenery As String, ByVal file As String) As FileStream
        Dim fullPath As String = IO.Path.Combine(scenery, file.Replace("\", "/"))
        IO.File.WriteAllText(fullPath, "in use")
        Return New FileStream(fullPath, FileMode.Open, FileAccess.Read, FileShare.None)
    End Function

    ''' <summary>
    ''' Writes config.ini with the given [CONFIG] lines and every [PATH] entry at the scenery tree,
    ''' then shows a new main. Under the test host the exe's folder is not the process's, so the
    ''' images are read from beside the exe as in the program.
    ''' </summary>
    Function StartMain(ByVal scenery As String, ByVal ParamArray settings() As String) As main
        WindowsApplication1.My.MyProject.Forms.main = Nothing
        GetIniPath()
        IO.File.WriteAllText(IniPath, "[CONFIG]" & vbCrLf & Join(settings, vbCrLf) & vbCrLf & "[PATH]" & vbCrLf &
            "LuxembourgAirportsPath=" & scenery & vbCrLf & "GermanAirfieldsPath=" & scenery & vbCrLf &
            "VFR-AirfieldsLibraryPath=" & scenery & vbCrLf)
        Dim form As main = WindowsApplication1.My.MyProject.Forms.main
        form.Show()
        Application.DoEvents()
        functions.Path = Replace(IniPath, "config.ini", "")
        Return form
    End Function

    Sub ClickOn(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the form's messages, and so its timers, for a while.</summary>
    Sub Pump(ByVal milliseconds As Integer)
        Dim endTime As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < endTime
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>True where the picture shows the highlighted (_hi) placeholder.</summary>
    Function ShowsHighlight(ByVal picture As PictureBox) As Boolean
        Return CType(picture.Image, Bitmap).GetPixel(0, 0).ToArgb() = Color.FromArgb(176, 224, 176).ToArgb()
    End Function

End Module
