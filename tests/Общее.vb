<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Каждый тест работает в своей временной папке: Appfolder и копия stubs/fsx (симулятор, планы, LoadManager).
''' Программа получает ее через файл настроек, как при обычном запуске.
''' </summary>
Module Общее
    Public ReadOnly Корень As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Public Папка, Sim, Планы As String

    Sub Подготовить()
        Папка = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Папка)
        Process.Start("cp", "-r """ & Корень & "/stubs/fsx"" """ & Папка & "/fsx""").WaitForExit()
        Sim = Папка & "/fsx/"
        Планы = Sim & "Flight Plans/"
        Appfolder = Папка & "/app"
        Количество_выбранных_полос = 0
        Список_выбранных_полос = ""
        Кнопка_расчет_скоростей = False
    End Sub

    ''' <summary>Записи 1-9 файла настроек, как их пишет обновление_файла_конфига.</summary>
    Sub Записать_настройки(ByVal План As String, Optional ByVal База As String = Nothing, Optional ByVal Вес As String = "62620",
                           Optional ByVal Топливо As Integer = 20000, Optional ByVal Груз As Integer = 0)
        Directory.CreateDirectory(Appfolder)
        FileOpen(1, Appfolder & "\FlightTabletTu154b2FSX.bin", OpenMode.Random)
        FilePut(1, Sim & "project tupolev\LMTu154 B\LMTu154.exe", 1)
        FilePut(1, If(База, Корень & "/stubs/navdata/ARPT_RWY.dat"), 2)
        FilePut(1, Топливо, 3)
        FilePut(1, Вес, 4)
        FilePut(1, Груз, 5)
        FilePut(1, План, 6)
        FilePut(1, Sim, 7)
        FilePut(1, Планы, 8)
        FilePut(1, False, 9)
        FileClose(1)
    End Sub

    Function Запустить() As Form1
        Dim F As New Form1
        F.Show()
        Return F
    End Function

    Function Страница() As String
        Return File.ReadAllText(Sim & "SimObjects/Airplanes/Tu-154B-2/tu154b2_check.htm", Text.Encoding.GetEncoding(1251))
    End Function

    Function Точки_И21() As String
        Return File.ReadAllText(Sim & "Gauges/i21_cfg/I21_PPM.CFG")
    End Function

    ''' <summary>Когда откроется модальное окно (MsgBox, Выбор_полосы), выполняет с ним Действие.</summary>
    Sub Когда_откроется_окно(ByVal Действие As Action(Of Form))
        Dim Таймер As New Timer With {.Interval = 200}
        AddHandler Таймер.Tick, Sub()
                                    For Each Окно As Form In Application.OpenForms
                                        If Окно.Modal Then
                                            Таймер.Stop()
                                            Действие(Окно)
                                            Exit For
                                        End If
                                    Next
                                End Sub
        Таймер.Start()
    End Sub
End Module
