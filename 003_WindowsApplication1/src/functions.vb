''' <summary>
''' Reads the program's settings from config.ini beside the executable, shows them on the main form,
''' and applies the chosen options by copying and renaming files inside folders whose roots also
''' come from that INI file. Get_Data has to run first: it calls GetIniPath to fix IniPath, loads
''' each CONFIG value into a public Integer, seeds the matching Temp field for the switchable
''' options, and sets the form's pictures and menu state. ChangeSettings, File_Copy, File_MipMapCopy
''' and File_AICopy act on those Temp fields, the loaded values and the normalised folder paths, so
''' they depend on Get_Data having filled them. Get_Data, SetLanguage and the four file methods run
''' under On Error Resume Next, so a failing statement is skipped and the next one runs; where a
''' file is renamed, Err is cleared and Err.Number is tested so the source is deleted only after its
''' copy succeeded. File_Copy and File_MipMapCopy share the Foldername field, and each sets it
''' before building its source paths.
''' </summary>
Module functions
    ''' <summary>
    ''' Win32 call that sets a window's place in the z-order and optionally its position and size;
    ''' hWnd and hWndInsertAfter are passed as Integer handles, and a nonzero return means the call
    ''' succeeded.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Win32 SWP_ flag values, combined into flags below so a SetWindowPos call leaves the window
    ''' where it is and at its current size.
    ''' </summary>
    Public Const SWP_NOMOVE As Short = 2
    Public Const SWP_NOSIZE As Short = 1

    ''' <summary>
    ''' 2 Or 1 = 3, so a call passing flags ignores X, Y, cx and cy; callers can pass 0 for all four
    ''' and only the stacking order changes.
    ''' </summary>
    Public Const flags As Integer = SWP_NOMOVE Or SWP_NOSIZE

    ''' <summary>
    ''' Special hWndInsertAfter values for SetWindowPos: -1 lifts the window into the always-on-top
    ''' band, -2 moves it back behind all topmost windows.
    ''' </summary>
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2

    ''' <summary>
    ''' Each setting has a value loaded from the CONFIG section and a Temp twin. For AirfieldsAI,
    ''' LuxStatic, LuxAES, Season and MipMap, Get_Data copies the loaded value into the Temp twin;
    ''' the file methods then read the Temp value, and ChangeSettings compares the two to decide
    ''' whether anything must be renamed.
    ''' </summary>
    Public LuxembourgAirports As Integer
    Public LuxembourgAirportsTemp As Integer
    Public GermanAirfields09 As Integer
    Public GermanAirfields09Temp As Integer
    Public GermanAirfields11 As Integer
    Public GermanAirfields11Temp As Integer
    Public LuxStatic As Integer
    Public LuxStaticTemp As Integer
    Public LuxAES As Integer
    Public LuxAESTemp As Integer
    Public Season As Integer
    Public SeasonTemp As Integer
    Public MipMap As Integer
    Public MipMapTemp As Integer
    Public AirfieldsAI As Integer
    Public AirfieldsAITemp As Integer

    ''' <summary>
    ''' Loaded from the CONFIG key Language; SetLanguage shows the English texts only when this is
    ''' 1, and any other value, 0 included, gives the German texts.
    ''' </summary>
    Public LangID As Integer

    ''' <summary>
    ''' Full path of config.ini, filled by GetIniPath; Get_Data passes it to every INIRead call, so
    ''' it must be set before the first read.
    ''' </summary>
    Public IniPath As String

    ''' <summary>
    ''' Startup folder of the program, forced by Get_Data to end with a backslash so "Images\..."
    ''' can be appended directly.
    ''' </summary>
    Public Path As String
    ''' <summary>
    ''' Three folder roots read from the PATH section and normalised by Get_Data to end with "\". An
    ''' empty or absent entry therefore becomes exactly "\", which File_Copy and File_MipMapCopy
    ''' treat as not configured.
    ''' </summary>
    Public LuxAirportsPath As String
    Public VFRAirfieldsLibPath As String
    Public GermanAirfieldsPath As String
    ''' <summary>
    ''' Shared between File_Copy (a season name) and File_MipMapCopy (a MipMaps subfolder). Each
    ''' method overwrites it only for the values it maps, so an unmapped Temp value leaves whatever
    ''' the other method stored last.
    ''' </summary>
    Public Foldername As String

    ''' <summary>
    ''' ANSI form of the profile-string API: it copies the value, or the default when the key is
    ''' absent, into the buffer and returns how many characters it copied, not counting the
    ''' terminating null.
    ''' </summary>
    Private Declare Function GetPrivateProfileStringA Lib "kernel32.dll" _
    (ByVal lpSection As String, ByVal lpSetting As String, ByVal lpDefault _
    As String, ByVal lpReturnedString As String, ByVal nSize As Int32, ByVal _
    lpFileName As String) As Int32
    ''' <summary>
    ''' ANSI form of the profile-string write API; a nonzero return means the write succeeded.
    ''' </summary>
    Private Declare Function WritePrivateProfileStringA Lib "kernel32.dll" _
    (ByVal lpSection As String, ByVal lpSetting As String, ByVal lpValue _
    As String, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Reads a value from the INI file. The buffer holds 1024 characters, and the length the API
    ''' returns cuts it to the value. An absent key gives "".
    ''' </summary>
    Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        ' Space fills the buffer with 1024 characters so the API has room to write into.
        Dim sBuffer As String = Space(1024)
        ' With nSize = 1024 the API writes at most 1023 characters plus the null, so a longer
        ' value comes back cut to its first 1023 characters.
        Dim nLength As Int32 = GetPrivateProfileStringA(SectionName, KeyName, "", sBuffer, sBuffer.Length, INIPath)
        ' Keeps only the nLength characters the API wrote and drops the space padding; for example
        ' a value "2" gives nLength 1 and the result "2".
        INIRead = Left(sBuffer, nLength)
    End Function

    ''' <summary>
    ''' Writes a value to the INI file, creating the file, the section or the key as needed.
    ''' </summary>
    Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        WritePrivateProfileStringA(SectionName, KeyName, TheValue, INIPath)
    End Sub

    ''' <summary>
    ''' Win32 Sleep: blocks the calling thread for the given milliseconds; called on the UI thread,
    ''' the form does not repaint during the wait.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Loads every setting and mirrors it on the main form: each CONFIG value sets the enabled
    ''' state or the highlighted picture of one control group, and the PATH values become the folder
    ''' roots the file methods use. Later blocks can overwrite what earlier ones set on the same
    ''' control, so the order of the blocks decides the final state.
    ''' </summary>
    Function Get_Data()
        ' A failing statement is skipped and the next one runs, so a missing image file or a value
        ' that cannot be converted does not stop the remaining settings from loading.
        On Error Resume Next

        ' Sets IniPath; every INIRead below depends on it, so this call has to stay first.
        GetIniPath()
        Path = Application.StartupPath
        ' The empty Then branch means only paths without a trailing backslash get one appended;
        ' for example "C:\App" becomes "C:\App\".
        If Path.EndsWith("\") Then Else Path = Path & "\"

        ' INIRead returns a String that is converted to Integer on assignment. An absent key gives
        ' "", the conversion fails, On Error Resume Next skips the assignment, and the variable
        ' keeps its earlier value, which is 0 on the first load, so the Else branch runs.
        LuxembourgAirports = INIRead(IniPath, "CONFIG", "LuxembourgAirports")
        ' A value of 1 shows the colour picture and enables the picture and its menu entry; any
        ' other value shows the grey picture and disables both.
        If LuxembourgAirports = 1 Then
            ' Image.FromFile keeps the JPEG open while the Image is in use; if the file is missing
            ' the error is skipped and the Enabled lines below still run.
            main.PictureBox2.Image = System.Drawing.Image.FromFile(Path & "Images\LuxembourgAirports1.jpg")
            main.PictureBox2.Enabled = True
            main.Menu_Main_01_Sub_01_a.Enabled = True
        Else
            main.PictureBox2.Image = System.Drawing.Image.FromFile(Path & "Images\LuxembourgAirports_gr.jpg")
            main.PictureBox2.Enabled = False
            main.Menu_Main_01_Sub_01_a.Enabled = False
        End If

        ' This block sets PictureBox1 and its menu entry from GermanAirfields09 alone, but the
        ' next block always runs afterwards and sets the same controls again.
        GermanAirfields09 = INIRead(IniPath, "CONFIG", "GermanAirfields09")
        If GermanAirfields09 = 1 Then
            main.PictureBox1.Image = System.Drawing.Image.FromFile(Path & "Images\GermanAirfields1.jpg")
            main.PictureBox1.Enabled = True
            main.Menu_Main_01_Sub_01_b.Enabled = True
        Else
            main.PictureBox1.Image = System.Drawing.Image.FromFile(Path & "Images\GermanAirfields_gr.jpg")
            main.PictureBox1.Enabled = False
            main.Menu_Main_01_Sub_01_b.Enabled = False
        End If

        ' This drives the same PictureBox1 and menu entry as the block above. It runs later, so
        ' it keeps them enabled when either version is installed.
        GermanAirfields11 = INIRead(IniPath, "CONFIG", "GermanAirfields11")
        If GermanAirfields11 = 1 Or GermanAirfields09 = 1 Then
            main.PictureBox1.Image = System.Drawing.Image.FromFile(Path & "Images\GermanAirfields1.jpg")
            main.PictureBox1.Enabled = True
            main.Menu_Main_01_Sub_01_b.Enabled = True
        Else
            main.PictureBox1.Image = System.Drawing.Image.FromFile(Path & "Images\GermanAirfields_gr.jpg")
            main.PictureBox1.Enabled = False
            main.Menu_Main_01_Sub_01_b.Enabled = False
        End If

        GermanAirfields11 = INIRead(IniPath, "CONFIG", "GermanAirfields11")


        ' Same read-and-convert rule as above: a missing or non-numeric value leaves AirfieldsAI
        ' at its previous value.
        AirfieldsAI = INIRead(IniPath, "CONFIG", "AirfieldsAI")

        If AirfieldsAI = 1 Then

            ' Seeding the Temp value from the loaded one means File_AICopy, run without any change
            ' to AirfieldsAITemp, puts the traffic files back into the state the INI already
            ' records.
            AirfieldsAITemp = 1
            main.PicAirfieldsAI.Image = System.Drawing.Image.FromFile(Path & "Images\AirfieldsAI_hi.jpg")

        Else
            ' Any value other than 1, including 0 from a first load with an absent key, is stored
            ' as 0, which File_AICopy treats as the parking direction.
            AirfieldsAITemp = 0
            main.PicAirfieldsAI.Image = System.Drawing.Image.FromFile(Path & "Images\AirfieldsAI.jpg")

        End If

        ' LuxStaticTemp starts equal to LuxStatic, so ChangeSettings renames nothing for this
        ' option until the Temp value is changed away from the loaded one.
        LuxStatic = INIRead(IniPath, "CONFIG", "LuxStatic")

        If LuxStatic = 1 Then

            ' The _hi picture marks the option as set; the plain picture below marks it as not
            ' set.
            LuxStaticTemp = 1
            main.PicLuxstatic.Image = System.Drawing.Image.FromFile(Path & "Images\LuxStatic_hi.jpg")

        Else
            LuxStaticTemp = 0
            main.PicLuxstatic.Image = System.Drawing.Image.FromFile(Path & "Images\LuxStatic.jpg")

        End If

        ' Handled like LuxStatic: the Temp twin is seeded here, and ChangeSettings acts only when
        ' the two differ.
        LuxAES = INIRead(IniPath, "CONFIG", "LuxAES")

        If LuxAES = 1 Then

            LuxAESTemp = 1
            main.PicLuxAES.Image = System.Drawing.Image.FromFile(Path & "Images\LuxAES_hi.jpg")

        Else
            LuxAESTemp = 0
            main.PicLuxAES.Image = System.Drawing.Image.FromFile(Path & "Images\LuxAES.jpg")

        End If

        ' The paths are read into Strings, so an absent key gives "" without a conversion failure;
        ' the blocks below then turn "" into "\".
        GermanAirfieldsPath = INIRead(IniPath, "PATH", "GermanAirfieldsPath")
        LuxAirportsPath = INIRead(IniPath, "PATH", "LuxembourgAirportsPath")
        VFRAirfieldsLibPath = INIRead(IniPath, "PATH", "VFR-AirfieldsLibraryPath")

        ' Ensures a trailing backslash so file methods can append folder names directly: "D:\Sim"
        ' becomes "D:\Sim\", "D:\Sim\" is kept, and "" becomes "\".
        If Right(GermanAirfieldsPath, 1) = "\" Then
            GermanAirfieldsPath = GermanAirfieldsPath
        Else : GermanAirfieldsPath = GermanAirfieldsPath & "\"
        End If

        If Right(LuxAirportsPath, 1) = "\" Then
            LuxAirportsPath = LuxAirportsPath
        Else : LuxAirportsPath = LuxAirportsPath & "\"
        End If

        If Right(VFRAirfieldsLibPath, 1) = "\" Then
            VFRAirfieldsLibPath = VFRAirfieldsLibPath
        Else : VFRAirfieldsLibPath = VFRAirfieldsLibPath & "\"
        End If


        ' Converted to Integer like the CONFIG flags; an absent key leaves LangID at its previous
        ' value, which gives the German texts in SetLanguage.
        LangID = INIRead(IniPath, "CONFIG", "Language")

        ' Season is expected to be 1 to 4; each value highlights one of the four season pictures
        ' and stores the same number in SeasonTemp.
        Season = INIRead(IniPath, "CONFIG", "Season")

        ' A value outside 1 to 4 matches no branch, so SeasonTemp and the four pictures keep what
        ' they had before, and File_Copy then reuses whatever Foldername already holds.
        If Season = 1 Then

            SeasonTemp = 1
            main.PicSeason1.Image = System.Drawing.Image.FromFile(Path & "Images\Season_01_hi.jpg")
            main.PicSeason2.Image = System.Drawing.Image.FromFile(Path & "Images\Season_02.jpg")
            main.PicSeason3.Image = System.Drawing.Image.FromFile(Path & "Images\Season_03.jpg")
            main.PicSeason4.Image = System.Drawing.Image.FromFile(Path & "Images\Season_04.jpg")

        ElseIf Season = 2 Then

            SeasonTemp = 2
            main.PicSeason1.Image = System.Drawing.Image.FromFile(Path & "Images\Season_01.jpg")
            main.PicSeason2.Image = System.Drawing.Image.FromFile(Path & "Images\Season_02_hi.jpg")
            main.PicSeason3.Image = System.Drawing.Image.FromFile(Path & "Images\Season_03.jpg")
            main.PicSeason4.Image = System.Drawing.Image.FromFile(Path & "Images\Season_04.jpg")

        ElseIf Season = 3 Then

            SeasonTemp = 3
            main.PicSeason1.Image = System.Drawing.Image.FromFile(Path & "Images\Season_01.jpg")
            main.PicSeason2.Image = System.Drawing.Image.FromFile(Path & "Images\Season_02.jpg")
            main.PicSeason3.Image = System.Drawing.Image.FromFile(Path & "Images\Season_03_hi.jpg")
            main.PicSeason4.Image = System.Drawing.Image.FromFile(Path & "Images\Season_04.jpg")

        ElseIf Season = 4 Then

            SeasonTemp = 4
            main.PicSeason1.Image = System.Drawing.Image.FromFile(Path & "Images\Season_01.jpg")
            main.PicSeason2.Image = System.Drawing.Image.FromFile(Path & "Images\Season_02.jpg")
            main.PicSeason3.Image = System.Drawing.Image.FromFile(Path & "Images\Season_03.jpg")
            main.PicSeason4.Image = System.Drawing.Image.FromFile(Path & "Images\Season_04_hi.jpg")

        End If

        ' MipMapTemp becomes 1 only for a loaded value of 1; every other value becomes 0, the two
        ' values File_MipMapCopy maps to a subfolder.
        MipMap = INIRead(IniPath, "CONFIG", "MipMap")

        If MipMap = 1 Then

            MipMapTemp = 1
            main.PicLuxMipMap.Image = System.Drawing.Image.FromFile(Path & "Images\MipMap_hi.jpg")

        Else
            MipMapTemp = 0
            main.PicLuxMipMap.Image = System.Drawing.Image.FromFile(Path & "Images\MipMap.jpg")

        End If

    End Function

    ''' <summary>
    ''' Cached config.ini path; it starts as Nothing, which Len reports as 0, so the first
    ''' GetIniPath call builds it and later calls reuse it.
    ''' </summary>
    Private sIniFilename As String

    ''' <summary>
    ''' Builds the path of config.ini in the application folder once and copies it into the public
    ''' IniPath on every call; it sets IniPath rather than returning the path.
    ''' </summary>
    Function GetIniPath() As String
        If Len(sIniFilename) = 0 Then
            ' A drive root such as "C:\" already ends in a backslash and gives "C:\config.ini"; a
            ' folder such as "C:\Tools" gets one inserted and gives "C:\Tools\config.ini".
            If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
                ' root
                sIniFilename = My.Application.Info.DirectoryPath & "config.ini"
            Else
                sIniFilename = My.Application.Info.DirectoryPath & "\config.ini"
            End If
        End If
        ' Copied on every call, so IniPath is set even when the cache was filled earlier.
        IniPath = sIniFilename
    End Function

    ''' <summary>
    ''' Applies only the static-aircraft and AESLite choices, and only when the Temp value differs
    ''' from the value read at load. A rename is copy-then-delete between a .bgl name and a parked
    ''' name (.cr or .off), and the delete runs only after a copy that succeeded. Every rename is guarded by File.Exists, so a file already in the
    ''' requested state is left alone and a second run changes nothing further.
    ''' </summary>
    Function ChangeSettings()

        ' Errors from FileCopy or File.Delete are skipped, so one failed rename does not stop the
        ' others; the Err checks below keep a failed copy from losing its source file.
        On Error Resume Next

        ' The empty Then branch means nothing is renamed when the Temp value still equals the
        ' loaded value. LuxStatic itself is not updated here, so calling again before the INI is
        ' re-read repeats the same renames, and the File.Exists guards turn them into no-ops.
        If LuxStaticTemp = LuxStatic Then

        Else

            ' With 1, the ELLX_01 and ELLX_06 files move from .cr to .bgl and their "a" variants
            ' move from .bgl to .cr; the Else branch below does the reverse, so each pair always
            ' has one file under .bgl and one parked.
            If LuxStaticTemp = 1 Then
                If System.IO.File.Exists(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01.cr") Then
                    ' Clears any error left by an earlier skipped statement, so Err.Number below
                    ' reflects only this FileCopy; without it a stale error would block the
                    ' delete, or a failed copy could be mistaken for success.
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01.cr", LuxAirportsPath & "\Luxembourg Airports\Scenery\ELLX_01.bgl")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01.cr")
                End If

                If System.IO.File.Exists(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01a.bgl") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01a.bgl", LuxAirportsPath & "\Luxembourg Airports\Scenery\ELLX_01a.cr")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01a.bgl")
                End If

                ' Same swap as above for the files under the Luxembourg Traffic scenery folder,
                ' using the same LuxAirportsPath root.
                If System.IO.File.Exists(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06.cr") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06.cr", LuxAirportsPath & "\Luxembourg Traffic\Scenery\ELLX_06.bgl")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06.cr")
                End If

                If System.IO.File.Exists(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06a.bgl") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06a.bgl", LuxAirportsPath & "\Luxembourg Traffic\Scenery\ELLX_06a.cr")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06a.bgl")
                End If
            Else : If System.IO.File.Exists(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01.bgl") Then
                    ' Reverse direction for any value other than 1: the plain files are parked
                    ' under .cr and the "a" variants are restored as .bgl.
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01.bgl", LuxAirportsPath & "\Luxembourg Airports\Scenery\ELLX_01.cr")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01.bgl")
                End If

                If System.IO.File.Exists(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01a.cr") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01a.cr", LuxAirportsPath & "\Luxembourg Airports\Scenery\ELLX_01a.bgl")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\ELLX_01a.cr")
                End If

                If System.IO.File.Exists(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06.bgl") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06.bgl", LuxAirportsPath & "\Luxembourg Traffic\Scenery\ELLX_06.cr")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06.bgl")
                End If

                If System.IO.File.Exists(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06a.cr") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06a.cr", LuxAirportsPath & "\Luxembourg Traffic\Scenery\ELLX_06a.bgl")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Traffic\Scenery\ELLX_06a.cr")
                End If

            End If


        End If

        ' Same compare-then-act rule as LuxStatic: nothing happens while LuxAESTemp equals the
        ' loaded LuxAES.
        If LuxAESTemp = LuxAES Then

        Else

            ' With 1 the three AESlite files are restored from .off to .bgl; any other value moves
            ' them from .bgl to .off.
            If LuxAESTemp = 1 Then

                If System.IO.File.Exists(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR1.off") Then
                    ' Cleared for the same reason as in the block above, so only this copy's
                    ' outcome decides whether the .off file is deleted.
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR1.off", LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR1.bgl")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\AESlite-ELLX-VOR1.off")
                End If

                If System.IO.File.Exists(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR2.off") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR2.off", LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR2.bgl")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\AESlite-ELLX-VOR2.off")
                End If

                If System.IO.File.Exists(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-FLIB.off") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-FLIB.off", LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-FLIB.bgl")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\AESlite-ELLX-FLIB.off")
                End If

            Else
                ' Parking direction: each .bgl that exists is copied to .off and then deleted only
                ' if that copy raised no error.
                If System.IO.File.Exists(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR1.bgl") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR1.bgl", LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR1.off")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\AESlite-ELLX-VOR1.bgl")
                End If

                If System.IO.File.Exists(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR2.bgl") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR2.bgl", LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-VOR2.off")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\AESlite-ELLX-VOR2.bgl")
                End If

                If System.IO.File.Exists(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-FLIB.bgl") Then
                    Err.Clear()
                    FileCopy(LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-FLIB.bgl", LuxAirportsPath & "\Luxembourg Airports\Scenery\AESlite-ELLX-FLIB.off")
                    If Err.Number = 0 Then System.IO.File.Delete(LuxAirportsPath & "Luxembourg Airports\Scenery\AESlite-ELLX-FLIB.bgl")
                End If
            End If

        End If

    End Function


    ''' <summary>
    ''' Sets the visible texts of the main form's menus, group boxes, labels and buttons from
    ''' LangID, with one fixed set of strings per branch; Get_Data must have run first for LangID to
    ''' hold the INI value.
    ''' </summary>
    Function SetLanguage()
        ' A control missing from the form skips only its own assignment; the remaining texts are
        ' still set.
        On Error Resume Next

        ' 1 selects the English texts; every other value, including 0, falls to the German texts
        ' in the Else branch.
        If LangID = 1 Then
            main.GroupBox_main.Text = "configure Airport"

            main.Menu_Main_01.Text = "Program"
            main.Menu_Main_02.Text = "Confiuration"

            main.Menu_Main_01_Sub_01.Text = "configure Airport"
            main.Menu_Main_01_Sub_02.Text = "configure Season"

            main.Menu_Main_03_Sub_01.Text = "Info about..."

            main.Menu_Main_01_End.Text = "End"

            main.Menu_Main_02_Sub_01.Text = "Language"

            main.GroupBox_main.Text = "configure Airport"
            main.GroupBox_Saison.Text = "configure Season"
            main.GroupBox_LuxAirports.Text = "Luxembourg Airports"
            main.cmdSave.Text = "Change"

            main.lblSpring.Text = "Spring"
            main.lblSummer.Text = "Summer"
            main.lblautumn.Text = "Autumn"
            main.lblWinter.Text = "Winter"

            main.lblLuxStatic.Text = "Static airplanes"
            main.lblLuxAES.Text = "AESLite"
            main.cmdClose.Text = "Close"

            ' These overwrite the lblLuxStatic and lblLuxAES texts set a few lines up, so the
            ' longer wording is what appears on the form.
            main.lblLuxStatic.Text = "Deactivate static Aircraft"
            main.lblLuxAES.Text = "Deactivate AESLite"
            main.lblMipMaps.Text = "Activate MipMaps"
            main.lblAirfieldsAI.Text = "Deactivate AI-Traffic"

        Else
            main.GroupBox_main.Text = "Flugplatz konfigurieren"

            main.Menu_Main_01.Text = "Programm"
            main.Menu_Main_02.Text = "Einstellungen"

            main.Menu_Main_01_Sub_01.Text = "Flugplatz konfigurieren"
            main.Menu_Main_01_Sub_02.Text = "Jahreszeiten einstellen"

            main.Menu_Main_03_Sub_01.Text = "Info zu..."

            main.Menu_Main_01_End.Text = "Beenden"

            main.Menu_Main_02_Sub_01.Text = "Sprache"

            main.GroupBox_main.Text = "Flugplatz konfigurieren"
            main.GroupBox_Saison.Text = "Jahreszeiten einstellen"
            main.GroupBox_LuxAirports.Text = "Luxembourg Airports"
            main.cmdSave.Text = "Anwenden"

            main.lblSpring.Text = "Frühling"
            main.lblSummer.Text = "Sommer"
            main.lblautumn.Text = "Herbst"
            main.lblWinter.Text = "Winter"

            main.lblLuxStatic.Text = "Statische Flugzeuge"
            main.lblLuxAES.Text = "AESLite"
            main.cmdClose.Text = "Schließen"

            ' As in the English branch, these replace the two label texts assigned above, so the
            ' later wording is what shows.
            main.lblLuxStatic.Text = "Statische Flugzeuge deaktivieren"
            main.lblLuxAES.Text = "AESLite deaktivieren"
            main.lblMipMaps.Text = "MipMaps aktivieren"
            main.lblAirfieldsAI.Text = "AI-Traffic deaktivieren"

        End If

    End Function

    ''' <summary>
    ''' Copies one season's texture set over the live textures: SeasonTemp chooses the season
    ''' subfolder, then each file under season\&lt;name&gt; is copied to the Texture folder with the
    ''' same name, for the VFR library root and then the German airfields root. Each copy overwrites
    ''' its target, and a missing source only skips that one file.
    ''' </summary>
    Function File_Copy()
        On Error Resume Next

        ' Maps 1 to 4 onto the season folder names; any other value leaves Foldername as it was,
        ' for example "MipMaps\without" after File_MipMapCopy, and the source paths below are
        ' built from that.
        If SeasonTemp = 1 Then
            Foldername = "spring"
        ElseIf SeasonTemp = 2 Then
            Foldername = "summer"
        ElseIf SeasonTemp = 3 Then
            Foldername = "autumn"
        ElseIf SeasonTemp = 4 Then
            Foldername = "winter"
        End If

        If VFRAirfieldsLibPath <> "\" Then

            'über lib
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Ahorn_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Ahorn_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Ahorn_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Ahorn_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Ahorn_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Ahorn_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Ahorn_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Ahorn_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Ahorn_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Ahorn_05.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Ahorn_06.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Ahorn_06.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Birke_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Birke_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Birke_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Birke_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Birke_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Birke_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Birke_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Birke_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Blumen_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Blumen_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Blumen_r_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Blumen_r_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Buche_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Buche_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_05.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_06.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_06.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_07.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_07.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_08.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_08.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_09.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_09.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_10.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_10.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_11.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_11.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_12.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_12.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_13.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_13.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_Kiefer_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_Kiefer_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_Kiefer_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_Kiefer_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_Kiefer_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_Kiefer_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Busch_r_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Busch_r_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Conifer_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Conifer_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Conifer_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Conifer_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Conifer_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Conifer_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Conifer_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Conifer_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Cypresse_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Cypresse_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Efeu_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Efeu_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Eibe_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Eibe_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Eibe_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Eibe_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Eibe_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Eibe_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Eiche_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Eiche_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Eiche_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Eiche_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Eiche_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Eiche_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Eiche_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Eiche_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Eiche_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Eiche_05.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Esche_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Esche_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Esche_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Esche_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Esche_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Esche_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Esche_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Esche_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Esche_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Esche_05.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kastanie_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kastanie_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kastanie_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kastanie_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kastanie_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kastanie_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_05.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_06.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_06.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_07.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_07.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_08.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_08.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_09.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_09.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Kiefer_10.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Kiefer_10.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Linde_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Linde_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Obst_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Obst_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Obst_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Obst_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Obst_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Obst_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Pappel_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Pappel_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Pappel_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Pappel_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Pappel_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Pappel_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Pinie_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Pinie_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Pinie_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Pinie_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Pinie_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Pinie_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Pinie_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Pinie_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Pinie_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Pinie_05.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Sanddorn_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Sanddorn_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Sanddorn_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Sanddorn_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Strauch_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Strauch_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Strauch_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Strauch_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Strauch_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Strauch_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Strauch_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Strauch_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Strauch_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Strauch_05.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_05.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_06.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_06.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_07.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_07.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_08.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_08.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_09.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_09.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_10.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_10.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Tanne_11.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Tanne_11.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Ulme_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Ulme_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Ulme_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Ulme_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Weide_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Weide_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Weide_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Weide_02.bmp")

            ' The same source-to-Texture pattern continues for the non-vegetation textures; adding
            ' a texture to the seasonal set means adding one more line of this form and placing a
            ' copy of the file in each season folder.
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\trees.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\trees.bmp")

            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Terasse_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Terasse_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Terasse_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Terasse_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Terasse_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Terasse_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Terasse_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Terasse_04.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Terasse_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Terasse_05.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Terasse_06.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Terasse_06.bmp")

            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Stroh_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Stroh_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Stroh_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Stroh_02.bmp")

            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Person_Kleidung_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Person_Kleidung_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Person_Kleidung_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Person_Kleidung_02.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Person_Kleidung_03.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Person_Kleidung_03.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Person_Kleidung_04.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Person_Kleidung_04.bmp")

            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Bewuchs_Pflanzen_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Bewuchs_Pflanzen_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Gras_01.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Gras_01.bmp")
            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Gras_02.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Gras_02.bmp")

            FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\season\" & Foldername & "\Blumen_05.bmp", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Texture\Blumen_05.bmp")

            ' Winter parks Lib_X_Personen under .cr, and every other season restores it as .bgl.
            ' There is no Exists check here. Repeating the same season still does no harm: the
            ' copy fails on the absent source, and the delete runs only after a copy that
            ' succeeded.
            If SeasonTemp = 4 Then
                ' Cleared so that only this copy's outcome decides the delete below; errors from
                ' the many texture copies above would otherwise block it.
                Err.Clear()
                FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\Scenery\Lib_X_Personen.bgl", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Scenery\Lib_X_Personen.cr")
                If Err.Number = 0 Then System.IO.File.Delete(VFRAirfieldsLibPath & "VFR-Airfields Libraries\Scenery\Lib_X_Personen.bgl")
            Else : Err.Clear()
                FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Libraries\Scenery\Lib_X_Personen.cr", VFRAirfieldsLibPath & "VFR-Airfields Libraries\Scenery\Lib_X_Personen.bgl")
                If Err.Number = 0 Then System.IO.File.Delete(VFRAirfieldsLibPath & "VFR-Airfields Libraries\Scenery\Lib_X_Personen.cr")
            End If

            'end lib
        End If

        'german airfields
        If GermanAirfieldsPath <> "\" Then

            ' Runs only when the German airfields root is configured, that is, not the "\" an
            ' empty entry becomes. Files come from season\<Foldername> of the 9 folder, except the
            ' last two, and go to its Texture folder under the same name.
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Ahorn_01.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Ahorn_01.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Blumen_03.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Blumen_03.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_03.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_03.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_04.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_04.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_05.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_05.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_09.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_09.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_10.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_10.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_11.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_11.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_12.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_12.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_13.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_13.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_Kiefer_03.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_Kiefer_03.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Busch_r_01.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_r_01.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Bewuchs_Efeu_01.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Efeu_01.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\edqy_06.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\edqy_06.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Eiszapfen_01.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Eiszapfen_01.bmp")
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Schnee_02.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Schnee_02.bmp")
            ' Windows file names ignore case, so writing "eis_01.bmp" replaces an existing
            ' "Eis_01.bmp" in Texture.
            FileCopy(GermanAirfieldsPath & "German Airfields 9\season\" & Foldername & "\Eis_01.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\eis_01.bmp")

            ' Writes the same target as the Bewuchs_Busch_05 copy above and runs after it, so when
            ' both sources exist the file from the 11 season folder is what remains in the 9
            ' Texture folder.
            FileCopy(GermanAirfieldsPath & "German Airfields 11\season\" & Foldername & "\Bewuchs_Busch_05.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Bewuchs_Busch_05.bmp")

            ' Also takes its source from the 11 season folder and writes into the 9 Texture
            ' folder.
            FileCopy(GermanAirfieldsPath & "German Airfields 11\season\" & Foldername & "\Object_c_grass_01.bmp", GermanAirfieldsPath & "German Airfields 9\Texture\Object_c_grass_01.bmp")
        End If
        'end german airfields


    End Function

    ''' <summary>
    ''' Copies one of two prepared versions of five textures into the Texture folder under the
    ''' LuxAirportsPath root: MipMapTemp picks the MipMaps subfolder, and each file keeps its name
    ''' on both sides, so running it again with the same value rewrites identical files.
    ''' </summary>
    Function File_MipMapCopy()
        On Error Resume Next

        ' 1 maps to the include subfolder and 0 to the without subfolder; Get_Data only ever
        ' stores 0 or 1 here, and any other value would leave Foldername as File_Copy last set it.
        If MipMapTemp = 1 Then
            Foldername = "MipMaps\include"
        ElseIf MipMapTemp = 0 Then
            Foldername = "MipMaps\without"
        End If

        'luxembourg airports
        If LuxAirportsPath <> "\" Then

            ' The block around these copies is skipped when LuxAirportsPath is "\", the value an
            ' empty PATH entry becomes in Get_Data. Each copy overwrites its target, and a missing
            ' source only skips that file.
            FileCopy(LuxAirportsPath & "Luxembourg Airports\" & Foldername & "\apr_l_01.bmp", LuxAirportsPath & "Luxembourg Airports\Texture\apr_l_01.bmp")
            FileCopy(LuxAirportsPath & "Luxembourg Airports\" & Foldername & "\apr_l_01_LM.bmp", LuxAirportsPath & "Luxembourg Airports\Texture\apr_l_01_LM.bmp")
            FileCopy(LuxAirportsPath & "Luxembourg Airports\" & Foldername & "\apr_l_02.bmp", LuxAirportsPath & "Luxembourg Airports\Texture\apr_l_02.bmp")
            FileCopy(LuxAirportsPath & "Luxembourg Airports\" & Foldername & "\apr_l_02_LM.bmp", LuxAirportsPath & "Luxembourg Airports\Texture\apr_l_02_LM.bmp")
            FileCopy(LuxAirportsPath & "Luxembourg Airports\" & Foldername & "\apr_r_01.bmp", LuxAirportsPath & "Luxembourg Airports\Texture\apr_r_01.bmp")

        End If

    End Function

    ''' <summary>
    ''' Parks or restores the traffic .bgl files by renaming them to or from .cr. Which files it
    ''' touches depends on the loaded GermanAirfields11 and GermanAirfields09 flags, and the
    ''' direction depends on AirfieldsAITemp; both groups can run in the same call. All files sit
    ''' under VFRAirfieldsLibPath, not under GermanAirfieldsPath.
    ''' </summary>
    Function File_AICopy()
        On Error Resume Next

        '-----------------Traffic------------------

        If GermanAirfields11 = 1 Then

            ' 0 parks the traffic files as .cr, and any other value restores them as .bgl. A failed
            ' copy skips its delete, so in the same state twice nothing changes.
            If AirfieldsAITemp = 0 Then
                ' Clears any leftover error so the delete below depends only on this copy; each of
                ' the following pairs clears again for the same reason.
                Err.Clear()
                FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_Ryanair_Allgaeu_FSX.bgl", VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_Ryanair_Allgaeu_FSX.cr")
                If Err.Number = 0 Then System.IO.File.Delete(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_Ryanair_Allgaeu_FSX.bgl")

                Err.Clear()
                FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_FlyNiki_Allgaeu_FSX.bgl", VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_FlyNiki_Allgaeu_FSX.cr")
                If Err.Number = 0 Then System.IO.File.Delete(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_FlyNiki_Allgaeu_FSX.bgl")
            Else
                Err.Clear()
                FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_Ryanair_Allgaeu_FSX.cr", VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_Ryanair_Allgaeu_FSX.bgl")
                If Err.Number = 0 Then System.IO.File.Delete(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_Ryanair_Allgaeu_FSX.cr")

                Err.Clear()
                FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_FlyNiki_Allgaeu_FSX.cr", VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_FlyNiki_Allgaeu_FSX.bgl")
                If Err.Number = 0 Then System.IO.File.Delete(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_FlyNiki_Allgaeu_FSX.cr")
            End If

        End If

        ' Tested independently of the block above, so with both flags at 1 all three traffic files
        ' follow the same AirfieldsAITemp direction.
        If GermanAirfields09 = 1 Then

            ' 0 parks this file as .cr; any other value restores it as .bgl, and a copy that fails
            ' because its source is already gone leaves the file as it is.
            If AirfieldsAITemp = 0 Then
                Err.Clear()
                FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_LH_Hof_FSX.bgl", VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_LH_Hof_FSX.cr")
                If Err.Number = 0 Then System.IO.File.Delete(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_LH_Hof_FSX.bgl")
            Else
                Err.Clear()
                FileCopy(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_LH_Hof_FSX.cr", VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_LH_Hof_FSX.bgl")
                If Err.Number = 0 Then System.IO.File.Delete(VFRAirfieldsLibPath & "VFR-Airfields Traffic\Scenery\Traffic_LH_Hof_FSX.cr")
            End If

        End If

    End Function

End Module
