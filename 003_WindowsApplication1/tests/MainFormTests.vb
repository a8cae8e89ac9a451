''' <summary>
''' Drives the form main end to end, through the helpers in ProgramUnderTest. Each test writes
''' config.ini and a temporary scenery tree with StartMain and MakeScenery. It then clicks controls
''' and checks three things: control state, values read back from the INI with INIRead, and which
''' tree files exist and what they hold. Every file MakeScenery writes holds its own relative path,
''' so when a target's content equals a source path, that proves which file was copied or renamed
''' there. Sceneries is a shared module list, and Dispose, which xUnit calls after each test,
''' deletes every tree in it.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' Deletes every tree made since the last clear, then empties the list so that no later Dispose
    ''' tries to delete a tree twice.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each scenery As String In Sceneries
            ' Recursive delete is needed because the trees hold nested folders; any InUse stream
            ' has already been closed by its Using block, so no file here is still locked.
            Directory.Delete(scenery, True)
        Next
        Sceneries.Clear()
    End Sub

    <Fact>
    Public Sub StartReadsConfigAndShowsInstalledAddOnsAndSavedChoices()
        ' Each setting becomes one line under [CONFIG]; Language=1 selects the English texts
        ' checked below.
        Dim form As main = StartMain(MakeScenery(), "Language=1", "LuxembourgAirports=1", "GermanAirfields09=0",
            "GermanAirfields11=1", "Season=3", "LuxStatic=1", "LuxAES=0", "MipMap=1", "AirfieldsAI=1")

        Assert.True(form.PictureBox2.Enabled)
        Assert.True(form.Menu_Main_01_Sub_01_a.Enabled)
        Assert.True(form.PictureBox1.Enabled)
        Assert.True(form.Menu_Main_01_Sub_01_b.Enabled)
        Assert.Equal(3, SeasonTemp)
        ' Packs the four loaded choices into one comparison, in the same order as the settings:
        ' LuxStatic, LuxAES, MipMap, AirfieldsAI.
        Assert.Equal(New Integer() {1, 0, 1, 1}, New Integer() {LuxStaticTemp, LuxAESTemp, MipMapTemp, AirfieldsAITemp})
        Assert.Equal("Change", form.cmdSave.Text)
        ' With LuxStatic=1 already saved, the label offers to turn the static aircraft off.
        Assert.Equal("Deactivate static Aircraft", form.lblLuxStatic.Text)
        Assert.True(form.GroupBox_main.Visible)
        Assert.False(form.GroupBox_Saison.Visible)
    End Sub

    <Fact>
    Public Sub AddOnNotMarkedOneIsDisabledAndEitherGermanAirfieldsVersionEnablesItsPicture()
        ' LuxembourgAirports=0 must disable both its picture and its menu item, while
        ' GermanAirfields09=1 alone is enough to enable the airfields ones; Language=2 gives
        ' German texts.
        Dim form As main = StartMain(MakeScenery(), "Language=2", "LuxembourgAirports=0", "GermanAirfields09=1", "GermanAirfields11=0")

        Assert.False(form.PictureBox2.Enabled)
        Assert.False(form.Menu_Main_01_Sub_01_a.Enabled)
        Assert.True(form.PictureBox1.Enabled)
        Assert.True(form.Menu_Main_01_Sub_01_b.Enabled)
        Assert.Equal("Anwenden", form.cmdSave.Text)
    End Sub

    <Fact>
    Public Sub LanguageMenuWritesTheLanguageAndChangesTheTexts()
        Dim form As main = StartMain(MakeScenery(), "Language=2")

        ' The choice is written to the INI at once and the texts switch without a restart, as the
        ' following assertions check.
        form.Menu_Main_02_Sub_01_en.PerformClick()
        Assert.Equal("1", INIRead(IniPath, "CONFIG", "Language"))
        Assert.Equal("Program", form.Menu_Main_01.Text)
        Assert.Equal("Change", form.cmdSave.Text)

        form.Menu_Main_02_Sub_01_de.PerformClick()
        Assert.Equal("2", INIRead(IniPath, "CONFIG", "Language"))
        Assert.Equal("Programm", form.Menu_Main_01.Text)
        Assert.Equal("Schließen", form.cmdClose.Text)
    End Sub

    <Fact>
    Public Sub MenusAndPicturesSwitchViewsAndInfoGoesBackWhenTimer2Ticks()
        Dim form As main = StartMain(MakeScenery(), "LuxembourgAirports=1", "GermanAirfields11=1")
        Dim views As GroupBox() = {form.GroupBox_main, form.GroupBox_LuxAirports, form.GroupBox_Airfields, form.GroupBox_Saison, form.GroupBox_Info}
        ' Returns the visible views, so each assertion demands exactly one visible view and no
        ' other.
        Dim shown As Func(Of GroupBox()) = Function() Array.FindAll(views, Function(view) view.Visible)

        form.Menu_Main_01_Sub_02.PerformClick()
        Assert.Equal({form.GroupBox_Saison}, shown())
        form.Menu_Main_01_Sub_01_a.PerformClick()
        Assert.Equal({form.GroupBox_LuxAirports}, shown())
        form.Menu_Main_01_Sub_01_b.PerformClick()
        Assert.Equal({form.GroupBox_Airfields}, shown())
        form.Menu_Main_01_Sub_01.PerformClick()
        Assert.Equal({form.GroupBox_main}, shown())
        ' PictureBox has no PerformClick, so ClickOn calls the protected OnClick by reflection.
        ClickOn(form.PictureBox1)
        Assert.Equal({form.GroupBox_Airfields}, shown())
        form.Menu_Main_01_Sub_01.PerformClick()
        ClickOn(form.PictureBox2)
        Assert.Equal({form.GroupBox_LuxAirports}, shown())

        ' A 50 ms interval lets the 300 ms Pump cover at least one tick.
        form.Timer2.Interval = 50
        form.Menu_Main_03_Sub_01.PerformClick()
        Assert.Equal({form.GroupBox_Info}, shown())
        ' Timers only tick while messages are pumped; here the tick shows the main view again and
        ' stops Timer2.
        Pump(300)
        Assert.Equal({form.GroupBox_main}, shown())
        Assert.False(form.Timer2.Enabled)
    End Sub

    <Fact>
    Public Sub SeasonThenChangeCopiesItsTexturesAndParksPeopleInWinter()
        Dim library As String = "VFR-Airfields Libraries\"
        ' The library and both German Airfields versions get winter textures, plus one spring
        ' texture and the people scenery file used to check parking.
        Dim scenery As String = MakeScenery(library & "season\winter\Bewuchs_Ahorn_01.bmp", library & "season\winter\Blumen_05.bmp",
            library & "season\spring\Gras_01.bmp", library & "Texture\Bewuchs_Ahorn_01.bmp", library & "Scenery\Lib_X_Personen.bgl",
            "German Airfields 9\season\winter\Eis_01.bmp", "German Airfields 9\season\winter\Bewuchs_Busch_05.bmp",
            "German Airfields 11\season\winter\Bewuchs_Busch_05.bmp", "German Airfields 11\season\winter\Object_c_grass_01.bmp",
            "German Airfields 9\Texture\Schnee_02.bmp")
        Dim form As main = StartMain(scenery, "Season=2")

        ' Selecting season 4 moves the highlight off the saved season 2.
        ClickOn(form.PicSeason4)
        Assert.True(ShowsHighlight(form.PicSeason4))
        Assert.False(ShowsHighlight(form.PicSeason2))
        form.cmdSave.PerformClick()

        Assert.Equal("4", INIRead(IniPath, "CONFIG", "Season"))
        Assert.Equal(library & "season\winter\Bewuchs_Ahorn_01.bmp", Content(scenery, library & "Texture\Bewuchs_Ahorn_01.bmp"))
        Assert.Equal(library & "season\winter\Blumen_05.bmp", Content(scenery, library & "Texture\Blumen_05.bmp"))
        ' The lower-case target name still matches the copied Eis_01.bmp, because Windows file
        ' names ignore case.
        Assert.Equal("German Airfields 9\season\winter\Eis_01.bmp", Content(scenery, "German Airfields 9\Texture\eis_01.bmp"))
        ' Both versions hold a Bewuchs_Busch_05.bmp, and the version 11 file is the one that ends
        ' up in the version 9 Texture folder.
        Assert.Equal("German Airfields 11\season\winter\Bewuchs_Busch_05.bmp", Content(scenery, "German Airfields 9\Texture\Bewuchs_Busch_05.bmp"))
        Assert.NotNull(Content(scenery, "German Airfields 9\Texture\Object_c_grass_01.bmp"))
        ' Winter parks the people by renaming the .bgl to .cr, so the .bgl must be gone.
        Assert.Null(Content(scenery, library & "Scenery\Lib_X_Personen.bgl"))
        Assert.NotNull(Content(scenery, library & "Scenery\Lib_X_Personen.cr"))

        ' Back to spring: the spring texture is copied and the .cr is renamed back to .bgl.
        ClickOn(form.PicSeason1)
        form.cmdSave.PerformClick()

        Assert.Equal("1", INIRead(IniPath, "CONFIG", "Season"))
        Assert.Equal(library & "season\spring\Gras_01.bmp", Content(scenery, library & "Texture\Gras_01.bmp"))
        Assert.NotNull(Content(scenery, library & "Scenery\Lib_X_Personen.bgl"))
        Assert.Null(Content(scenery, library & "Scenery\Lib_X_Personen.cr"))

        ClickOn(form.PicSeason4)
        ' InUse writes and locks the .cr under the name the winter rename needs; the save must
        ' return without throwing and leave the .bgl holding its own path.
        Using InUse(scenery, library & "Scenery\Lib_X_Personen.cr")
            form.cmdSave.PerformClick()
        End Using

        Assert.Equal(library & "Scenery\Lib_X_Personen.bgl", Content(scenery, library & "Scenery\Lib_X_Personen.bgl"))
    End Sub

    <Fact>
    Public Sub StaticAircraftAndAESLiteThenChangeRenameTheirFiles()
        Dim airports As String = "Luxembourg Airports\Scenery\"
        Dim traffic As String = "Luxembourg Traffic\Scenery\"
        ' Enabling static aircraft swaps endings: each .cr becomes .bgl and each .bgl becomes .cr.
        ' Enabling AES lite turns each .off into .bgl.
        Dim scenery As String = MakeScenery(airports & "ELLX_01.cr", airports & "ELLX_01a.bgl", traffic & "ELLX_06.cr", traffic & "ELLX_06a.bgl",
            airports & "AESlite-ELLX-VOR1.off", airports & "AESlite-ELLX-VOR2.off", airports & "AESlite-ELLX-FLIB.off")
        Dim form As main = StartMain(scenery, "LuxembourgAirports=1", "LuxStatic=0", "LuxAES=0")

        ' Each click toggles its choice from the saved 0 to a pending 1.
        ClickOn(form.PicLuxstatic)
        ClickOn(form.PicLuxAES)
        Assert.True(ShowsHighlight(form.PicLuxstatic))
        form.cmdSave.PerformClick()

        Assert.Equal("1", INIRead(IniPath, "CONFIG", "LuxStatic"))
        Assert.Equal("1", INIRead(IniPath, "CONFIG", "LuxAES"))
        ' Content equal to the .cr's path proves a rename took place, and the Null checks below
        ' prove the source was not left behind as a copy.
        Assert.Equal(airports & "ELLX_01.cr", Content(scenery, airports & "ELLX_01.bgl"))
        Assert.Equal(airports & "ELLX_01a.bgl", Content(scenery, airports & "ELLX_01a.cr"))
        Assert.Equal(traffic & "ELLX_06.cr", Content(scenery, traffic & "ELLX_06.bgl"))
        Assert.Equal(traffic & "ELLX_06a.bgl", Content(scenery, traffic & "ELLX_06a.cr"))
        For Each name As String In {"VOR1", "VOR2", "FLIB"}
            Assert.NotNull(Content(scenery, airports & "AESlite-ELLX-" & name & ".bgl"))
            Assert.Null(Content(scenery, airports & "AESlite-ELLX-" & name & ".off"))
        Next
        Assert.Null(Content(scenery, airports & "ELLX_01.cr"))
        Assert.Null(Content(scenery, traffic & "ELLX_06a.bgl"))

        ClickOn(form.PicLuxstatic)
        ' Locks ELLX_06.cr, the name the restore needs, so only that one swap back can fail; the
        ' other files and the INI must still change.
        Using InUse(scenery, traffic & "ELLX_06.cr")
            form.cmdSave.PerformClick()
        End Using

        Assert.Equal("0", INIRead(IniPath, "CONFIG", "LuxStatic"))
        Assert.NotNull(Content(scenery, airports & "ELLX_01.cr"))
        Assert.NotNull(Content(scenery, traffic & "ELLX_06a.bgl"))
        Assert.Equal(traffic & "ELLX_06.cr", Content(scenery, traffic & "ELLX_06.bgl"))
    End Sub

    <Fact>
    Public Sub MipMapsThenChangeCopyTheIncludedTextures()
        Dim airports As String = "Luxembourg Airports\"
        ' The without folder holds only apr_l, so apr_r can only come from include.
        Dim scenery As String = MakeScenery(airports & "MipMaps\include\apr_l_01.bmp", airports & "MipMaps\include\apr_r_01.bmp",
            airports & "MipMaps\without\apr_l_01.bmp", airports & "Texture\apr_l_01.bmp")
        Dim form As main = StartMain(scenery, "LuxembourgAirports=1", "MipMap=0")

        ClickOn(form.PicLuxMipMap)
        form.cmdSave.PerformClick()

        Assert.Equal("1", INIRead(IniPath, "CONFIG", "MipMap"))
        Assert.Equal(airports & "MipMaps\include\apr_l_01.bmp", Content(scenery, airports & "Texture\apr_l_01.bmp"))
        ' apr_r was not in Texture before, so include copies every file in it, not just
        ' replacements.
        Assert.Equal(airports & "MipMaps\include\apr_r_01.bmp", Content(scenery, airports & "Texture\apr_r_01.bmp"))

        ClickOn(form.PicLuxMipMap)
        form.cmdSave.PerformClick()

        Assert.Equal("0", INIRead(IniPath, "CONFIG", "MipMap"))
        Assert.Equal(airports & "MipMaps\without\apr_l_01.bmp", Content(scenery, airports & "Texture\apr_l_01.bmp"))
    End Sub

    <Fact>
    Public Sub AITrafficThenChangeParksAndRestoresTheInstalledAddOnsTraffic()
        Dim traffic As String = "VFR-Airfields Traffic\Scenery\"
        Dim scenery As String = MakeScenery(traffic & "Traffic_Ryanair_Allgaeu_FSX.bgl", traffic & "Traffic_FlyNiki_Allgaeu_FSX.bgl", traffic & "Traffic_LH_Hof_FSX.bgl")
        ' Only German Airfields 11 is marked installed.
        Dim form As main = StartMain(scenery, "GermanAirfields09=0", "GermanAirfields11=1", "AirfieldsAI=1")

        ClickOn(form.PicAirfieldsAI)
        form.cmdSave.PerformClick()

        Assert.Equal("0", INIRead(IniPath, "CONFIG", "AirfieldsAI"))
        ' Filter matches case-insensitively; exactly one matching line proves the key was
        ' rewritten in place, not appended a second time.
        Assert.Single(Filter(IO.File.ReadAllLines(IniPath), "airfieldsai=", True, CompareMethod.Text))
        Assert.NotNull(Content(scenery, traffic & "Traffic_Ryanair_Allgaeu_FSX.cr"))
        Assert.NotNull(Content(scenery, traffic & "Traffic_FlyNiki_Allgaeu_FSX.cr"))
        Assert.Null(Content(scenery, traffic & "Traffic_FlyNiki_Allgaeu_FSX.bgl"))
        ' The Hof traffic file stays active while both Allgaeu files are parked.
        Assert.NotNull(Content(scenery, traffic & "Traffic_LH_Hof_FSX.bgl"))

        ClickOn(form.PicAirfieldsAI)
        ' Locking the .bgl name stops only the FlyNiki restore; Ryanair is still restored, and
        ' FlyNiki keeps its parked .cr with its original content.
        Using InUse(scenery, traffic & "Traffic_FlyNiki_Allgaeu_FSX.bgl")
            form.cmdSave.PerformClick()
        End Using

        Assert.Equal("1", INIRead(IniPath, "CONFIG", "AirfieldsAI"))
        Assert.NotNull(Content(scenery, traffic & "Traffic_Ryanair_Allgaeu_FSX.bgl"))
        Assert.Null(Content(scenery, traffic & "Traffic_Ryanair_Allgaeu_FSX.cr"))
        Assert.Equal(traffic & "Traffic_FlyNiki_Allgaeu_FSX.bgl", Content(scenery, traffic & "Traffic_FlyNiki_Allgaeu_FSX.cr"))
    End Sub

    <Fact>
    Public Sub PendingChoiceTurnsChangeRedAndChangeTurnsItBack()
        Dim form As main = StartMain(MakeScenery(), "MipMap=0")
        ' Pumping lets the form's timers color cmdSave; with nothing pending it shows
        ' ControlDarkDark.
        Pump(300)
        Assert.Equal(SystemColors.ControlDarkDark, form.cmdSave.ForeColor)

        ClickOn(form.PicLuxMipMap)
        Pump(300)
        ' A choice that differs from the saved one turns cmdSave red.
        Assert.Equal(Color.Red, form.cmdSave.ForeColor)

        form.cmdSave.PerformClick()
        Pump(300)
        ' After saving, the color is DarkGray, not the ControlDarkDark seen at start.
        Assert.Equal(Color.DarkGray, form.cmdSave.ForeColor)
    End Sub

End Class
