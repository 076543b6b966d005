''' <summary>
''' Tests that start the tablet form against a fresh temporary copy of the simulator stubs and check
''' what happens at startup. Each test calls Подготовить first, so the shared module state (Sim,
''' Appfolder, Папка) points at a new folder before any Form1 is created. The tests cover four
''' things: resources load into the form, the first start writes the checklist page and edits
''' Aircraft.cfg only once, settings survive a restart and a reset, and the window can be dragged by
''' its surface.
''' </summary>
Public Class ЗапускТесты

    <Fact>
    Sub Форма_находит_свои_ресурсы()
        Подготовить()
        Using F = Запустить()
            ' The form is expected to build exactly five tab pages at startup.
            Assert.Equal(5, F.TabControl1.TabPages.Count)
            Assert.NotNull(F.PictureBox_Багаж.Image)
            Assert.NotNull(F.PictureBox_пассажиры.Image)
            Assert.NotNull(F.PictureBox_топливо.Image)
            Assert.NotNull(F.PictureBox_топливо_израсходовать.Image)
            Assert.NotNull(F.Button2.Image)
            Assert.NotNull(F.BackgroundImage)
            ' The caption text only has to contain this program name; other text around it is
            ' allowed.
            Assert.Contains("LoadManager Tu154", F.Label2.Text)
        End Using
    End Sub

    <Fact>
    Sub Запуск_пишет_страницу_и_заполняет_планшет_один_раз()
        Dim Aircraft_cfg As String
        Подготовить()
        Записать_настройки("")
        ' Sim already ends with a slash, so the relative path is appended directly.
        Aircraft_cfg = Sim & "SimObjects/Airplanes/Tu-154B-2/Aircraft.cfg"

        Запустить().Dispose()
        Assert.Contains("Здравствуйте", Страница())
        ' The two kb_ lines must sit on consecutive lines, joined by the platform newline.
        Assert.Contains("kb_checklists=tu154b2_check" & Environment.NewLine & "kb_reference=tu154b2_ref", File.ReadAllText(Aircraft_cfg))
        Assert.True(File.Exists(Sim & "SimObjects/Airplanes/Tu-154B-2/tu154b2_ref.htm"))
        Assert.True(File.Exists(Appfolder & "/help.htm"))

        ' Backdating the file makes any rewrite visible: if the second start wrote Aircraft.cfg
        ' again, its write time would no longer be 1 January 2020.
        File.SetLastWriteTime(Aircraft_cfg, New Date(2020, 1, 1))
        Запустить().Dispose()
        Assert.Equal(New Date(2020, 1, 1), File.GetLastWriteTime(Aircraft_cfg))
    End Sub

    <Fact>
    Sub Настройки_сохраняются_и_сбрасываются()
        Подготовить()
        Записать_настройки("")
        Using F = Запустить()
            F.TabControl1.SelectedTab = F.TabPage3
            F.TextBox_Вес_для_расчета_числа_пассажиров.Text = "60000"
            ' The navdata stub is copied into the temp folder so the file dialog can be given a
            ' full path that differs from the default.
            File.Copy(Корень & "/stubs/navdata/ARPT_RWY.dat", Папка & "/ARPT_RWY.dat")
            Когда_откроется_окно(Sub(Окно)
                                     Окно.Controls.OfType(Of ComboBox)().First(Function(Поле) Поле.Text = "ARPT_RWY.dat").Text = Папка & "/ARPT_RWY.dat"
                                     Нажать(Окно, "Open")
                                 End Sub)
            ' PerformClick blocks while the modal file dialog is open, so the handler has to be
            ' registered before the click; it fills the file name box and presses Open.
            F.Кнопка_Изменить_NAVDATA.PerformClick()
            ' Saving writes the settings file that the next Запустить reads back.
            F.Button_Сохранить.PerformClick()
        End Using
        Using F = Запустить()
            Assert.Equal("60000", F.TextBox_Вес_для_расчета_числа_пассажиров.Text)
            ' Sim comes back from record 7 of the settings file written by Записать_настройки.
            Assert.Equal(Sim, F.TextBox_Simroot.Text)
            Assert.Equal(Папка & "/ARPT_RWY.dat", F.TextBox_NAV_DATA.Text)
            Assert.Equal(Sim & "project tupolev\LMTu154 B\LMTu154.exe", F.TextBox_LM.Text)
            F.TabControl1.SelectedTab = F.TabPage3
            Когда_откроется_окно(Sub(Окно) Окно.Close())
            ' The reset shows a modal window, which the handler registered above closes; after
            ' that the settings file is expected to be gone.
            F.Кнопка_Сброс_настроек.PerformClick()
        End Using
        Assert.False(File.Exists(Appfolder & "/FlightTabletTu154b2FSX.bin"))

        Using F = Запустить()
            ' After a reset the defaults apply: the navdata path falls back to Appfolder, joined
            ' with a backslash.
            Assert.Equal(Appfolder & "\ARPT_RWY.dat", F.TextBox_NAV_DATA.Text)
            Assert.EndsWith("project tupolev\LMTu154 B\LMTu154.exe", F.TextBox_LM.Text)
        End Using
        ' The next start recreates the settings file that the reset deleted.
        Assert.True(File.Exists(Appfolder & "/FlightTabletTu154b2FSX.bin"))
    End Sub

    <Fact>
    Sub Окно_перетаскивается_за_свободную_поверхность()
        ' Left button, one click; the event coordinates are zero because the drag works from
        ' Cursor.Position.
        Dim Нажатие As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        Подготовить()
        Using F = Запустить()
            F.Location = New Drawing.Point(100, 100)
            Cursor.Position = New Drawing.Point(150, 120)
            ' OnMouseDown is protected on Control, so it is called through reflection; the cursor
            ' at (150,120) is offset (50,20) from the form at (100,100).
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F, {Нажатие})
            Cursor.Position = New Drawing.Point(230, 160)
            GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F, {Нажатие})
            ' The cursor moved by (80,40) since the press, so the form must move from (100,100) to
            ' (180,140).
            Assert.Equal(New Drawing.Point(180, 140), F.Location)
        End Using
    End Sub

End Class
