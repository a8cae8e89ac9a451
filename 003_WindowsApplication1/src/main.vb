''' <summary>
''' A settings form: clicking images chooses pending values for season, static and AES scenery,
''' airfield AI and mipmaps, and the Save button applies only the ones that differ from the applied
''' values. Each setting is a pair of fields, the applied value and its Temp counterpart, which the
''' click handlers change; Timer1 compares the pairs to turn Save red, and cmdSave writes each
''' changed value to the INI file under CONFIG, runs the matching copy routine and then copies Temp
''' into the applied field. Menu entries and two picture boxes switch which group box is shown,
''' always placing it at (12, 27). Timer2 brings the form back to the main panel after the info
''' panel has been shown.
''' </summary>
Public Class main
    ''' <summary>
    ''' The choice is written to the INI file as "1" and stored in LangID before SetLanguage is
    ''' called.
    ''' </summary>
    Private Sub Menu_Main_02_Sub_01_en_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Main_02_Sub_01_en.Click
        INIWrite(IniPath, "CONFIG", "Language", "1")
        LangID = 1
        SetLanguage()
    End Sub

    ''' <summary>
    ''' Same as the English entry, but it stores "2".
    ''' </summary>
    Private Sub Menu_Main_02_Sub_01_de_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Main_02_Sub_01_de.Click
        INIWrite(IniPath, "CONFIG", "Language", "2")
        LangID = 2
        SetLanguage()
    End Sub

    Private Sub GroupBox_main_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox_main.Enter

    End Sub

    Private Sub PicLuxstatic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLuxstatic.Click
        ' Each click switches the pending value, so a second click takes the choice back.
        If LuxStaticTemp = 1 Then
            LuxStaticTemp = 0
            ' The "_hi" image marks a pending value of 1 and the plain image marks 0; LuxStatic
            ' itself is untouched until cmdSave.
            PicLuxstatic.Image = Image.FromFile(Path & "Images\LuxStatic.jpg")
        Else
            LuxStaticTemp = 1
            PicLuxstatic.Image = Image.FromFile(Path & "Images\LuxStatic_hi.jpg")
        End If
    End Sub


    ''' <summary>
    ''' Get_Data runs before SetLanguage. Only the main panel is made visible here, at the same (12,
    ''' 27) spot every panel uses.
    ''' </summary>
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Get_Data()
        SetLanguage()
        GroupBox_main.Visible = True
        GroupBox_LuxAirports.Visible = False
        GroupBox_Saison.Visible = False
        GroupBox_main.Location = New Point(12, 27)
    End Sub

    Private Sub PicLuxAES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLuxAES.Click
        ' Like the static toggle, each click switches the pending value.
        If LuxAESTemp = 1 Then
            LuxAESTemp = 0
            PicLuxAES.Image = Image.FromFile(Path & "Images\LuxAES.jpg")
        Else
            LuxAESTemp = 1
            PicLuxAES.Image = Image.FromFile(Path & "Images\LuxAES_hi.jpg")
        End If
    End Sub

    ''' <summary>
    ''' Each menu panel switch hides the other four group boxes and disables Timer2, so the pending
    ''' return to the main panel cannot replace a panel the user chose.
    ''' </summary>
    Private Sub Menu_Main_01_Sub_01_a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Main_01_Sub_01_a.Click
        GroupBox_main.Visible = False
        GroupBox_Airfields.Visible = False
        GroupBox_LuxAirports.Visible = True
        GroupBox_Saison.Visible = False
        GroupBox_Info.Visible = False
        GroupBox_LuxAirports.Location = New Point(12, 27)
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows the season panel, following the same pattern as the other menu entries.
    ''' </summary>
    Private Sub Menu_Main_01_Sub_02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Main_01_Sub_02.Click
        GroupBox_main.Visible = False
        GroupBox_Airfields.Visible = False
        GroupBox_LuxAirports.Visible = False
        GroupBox_Saison.Visible = True
        GroupBox_Info.Visible = False
        GroupBox_Saison.Location = New Point(12, 27)
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns to the main panel directly, following the same pattern.
    ''' </summary>
    Private Sub Menu_Main_01_Sub_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Main_01_Sub_01.Click
        GroupBox_main.Visible = True
        GroupBox_Airfields.Visible = False
        GroupBox_LuxAirports.Visible = False
        GroupBox_Saison.Visible = False
        GroupBox_Info.Visible = False
        GroupBox_main.Location = New Point(12, 27)
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike the menu entry, this leaves GroupBox_Airfields and Timer2 as they are.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        GroupBox_main.Visible = False
        GroupBox_LuxAirports.Visible = True
        GroupBox_Saison.Visible = False
        GroupBox_Info.Visible = False
        GroupBox_LuxAirports.Location = New Point(12, 27)
    End Sub

    ''' <summary>
    ''' The four season images act as one choice, so SeasonTemp ends up as 1 to 4. For example,
    ''' clicking PicSeason3 sets 3 and gives only Season_03 its "_hi" image.
    ''' </summary>
    Private Sub PicSeason1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSeason1.Click
        SeasonTemp = 1
        PicSeason1.Image = Image.FromFile(Path & "Images\Season_01_hi.jpg")
        PicSeason2.Image = Image.FromFile(Path & "Images\Season_02.jpg")
        PicSeason3.Image = Image.FromFile(Path & "Images\Season_03.jpg")
        PicSeason4.Image = Image.FromFile(Path & "Images\Season_04.jpg")
    End Sub

    Private Sub PicSeason2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSeason2.Click
        SeasonTemp = 2
        PicSeason1.Image = Image.FromFile(Path & "Images\Season_01.jpg")
        PicSeason2.Image = Image.FromFile(Path & "Images\Season_02_hi.jpg")
        PicSeason3.Image = Image.FromFile(Path & "Images\Season_03.jpg")
        PicSeason4.Image = Image.FromFile(Path & "Images\Season_04.jpg")
    End Sub

    Private Sub PicSeason3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSeason3.Click
        SeasonTemp = 3
        PicSeason1.Image = Image.FromFile(Path & "Images\Season_01.jpg")
        PicSeason2.Image = Image.FromFile(Path & "Images\Season_02.jpg")
        PicSeason3.Image = Image.FromFile(Path & "Images\Season_03_hi.jpg")
        PicSeason4.Image = Image.FromFile(Path & "Images\Season_04.jpg")
    End Sub

    Private Sub PicSeason4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSeason4.Click
        SeasonTemp = 4
        PicSeason1.Image = Image.FromFile(Path & "Images\Season_01.jpg")
        PicSeason2.Image = Image.FromFile(Path & "Images\Season_02.jpg")
        PicSeason3.Image = Image.FromFile(Path & "Images\Season_03.jpg")
        PicSeason4.Image = Image.FromFile(Path & "Images\Season_04_hi.jpg")
    End Sub

    ''' <summary>
    ''' Each setting is applied only when its pair differs. For example, with Season 1 and
    ''' SeasonTemp 3, "3" is written to the Season key, File_Copy runs and Season becomes 3; if
    ''' Season was already 3, nothing happens for it. ChangeSettings is called on every save,
    ''' whatever changed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Season <> SeasonTemp Then
            INIWrite(IniPath, "CONFIG", "Season", CStr(SeasonTemp))
            ' File_Copy runs after the INI write and before Season takes the new value.
            File_Copy()
            Season = SeasonTemp
        End If
        ChangeSettings()
        If LuxStatic <> LuxStaticTemp Then
            INIWrite(IniPath, "CONFIG", "LuxStatic", CStr(LuxStaticTemp))
            LuxStatic = LuxStaticTemp
        End If
        If LuxAES <> LuxAESTemp Then
            INIWrite(IniPath, "CONFIG", "LuxAES", CStr(LuxAESTemp))
            LuxAES = LuxAESTemp
        End If
        If AirfieldsAI <> AirfieldsAITemp Then
            INIWrite(IniPath, "CONFIG", "Airfieldsai", CStr(AirfieldsAITemp))
            ' AirfieldsAI keeps its old value until File_AICopy has returned.
            File_AICopy()
            AirfieldsAI = AirfieldsAITemp
        End If
        If MipMap <> MipMapTemp Then
            INIWrite(IniPath, "CONFIG", "MipMap", CStr(MipMapTemp))
            ' MipMap follows the same order: INI write, then copy, then update.
            File_MipMapCopy()
            MipMap = MipMapTemp
        End If
        ' Once all pairs match, Timer1 no longer changes the colour, so the button stays grey
        ' until another choice differs.
        cmdSave.ForeColor = Color.DarkGray
    End Sub

    ''' <summary>
    ''' Any one differing pair is enough to turn Save red. This handler never turns it back to grey;
    ''' only cmdSave does.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If LuxStatic <> LuxStaticTemp Then
            cmdSave.ForeColor = Color.Red
        End If
        If AirfieldsAI <> AirfieldsAITemp Then
            cmdSave.ForeColor = Color.Red
        End If
        If LuxAES <> LuxAESTemp Then
            cmdSave.ForeColor = Color.Red
        End If
        If Season <> SeasonTemp Then
            cmdSave.ForeColor = Color.Red
        End If
        If MipMap <> MipMapTemp Then
            cmdSave.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' End stops the program at once, so pending choices that were not saved are never written to
    ''' the INI file.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        End
    End Sub

    Private Sub Menu_Main_03_Sub_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Main_03_Sub_01.Click
        GroupBox_main.Visible = False
        GroupBox_Airfields.Visible = False
        GroupBox_LuxAirports.Visible = False
        GroupBox_Saison.Visible = False
        GroupBox_Info.Visible = True
        GroupBox_Info.Location = New Point(12, 27)
        ' Timer2 has an interval of 7000 ms, so the info panel stays up for seven seconds. It is
        ' stopped first so that each request starts the seven seconds anew.
        Timer2.Enabled = False
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to the main panel and disables itself, so it fires once each time the info panel
    ''' starts it.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        GroupBox_main.Visible = True
        GroupBox_Airfields.Visible = False
        GroupBox_LuxAirports.Visible = False
        GroupBox_Saison.Visible = False
        GroupBox_Info.Visible = False
        GroupBox_main.Location = New Point(12, 27)
        Timer2.Enabled = False
    End Sub

    Private Sub PicLuxMipMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLuxMipMap.Click
        ' Sets the pending value to the opposite of the pending one.
        If MipMapTemp = 1 Then
            MipMapTemp = 0
            PicLuxMipMap.Image = Image.FromFile(Path & "Images\MipMap.jpg")
        Else
            MipMapTemp = 1
            PicLuxMipMap.Image = Image.FromFile(Path & "Images\MipMap_hi.jpg")
        End If
    End Sub

    ''' <summary>
    ''' Shows the airfields panel, following the same pattern as the other menu entries.
    ''' </summary>
    Private Sub Menu_Main_01_Sub_01_b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Main_01_Sub_01_b.Click

        GroupBox_main.Visible = False
        GroupBox_Airfields.Visible = True
        GroupBox_LuxAirports.Visible = False
        GroupBox_Saison.Visible = False
        GroupBox_Info.Visible = False
        GroupBox_Airfields.Location = New Point(12, 27)
        Timer2.Enabled = False
    End Sub

    Private Sub PicAirfieldsAI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAirfieldsAI.Click
        ' Sets the pending value to the opposite of the pending one. The file copy happens
        ' only on save.
        If AirfieldsAITemp = 1 Then
            AirfieldsAITemp = 0
            PicAirfieldsAI.Image = Image.FromFile(Path & "Images\AirfieldsAI.jpg")
        Else
            AirfieldsAITemp = 1
            PicAirfieldsAI.Image = Image.FromFile(Path & "Images\AirfieldsAI_hi.jpg")
        End If
    End Sub

    ''' <summary>
    ''' Like PictureBox2, this leaves GroupBox_LuxAirports and Timer2 unchanged.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        GroupBox_main.Visible = False
        GroupBox_Airfields.Visible = True
        GroupBox_Saison.Visible = False
        GroupBox_Info.Visible = False
        GroupBox_Airfields.Location = New Point(12, 27)
    End Sub

    ''' <summary>
    ''' Behaves like cmdClose; unsaved choices are dropped.
    ''' </summary>
    Private Sub Menu_Main_01_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Main_01_End.Click
        End
    End Sub
End Class
