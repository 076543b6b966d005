<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Каждый тест работает в своей временной папке: Appfolder и копия stubs/fsx (симулятор, планы, LoadManager).
''' Программа получает ее через файл настроек, как при обычном запуске.
''' </summary>
Module Общее
    ''' <summary>
    ''' Goes four directories up from the test assembly's folder; every stubs path is resolved under
    ''' this root.
    ''' </summary>
    Public ReadOnly Корень As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    ''' <summary>
    ''' Set again by each Подготовить call and read by all the tests and helpers in this module.
    ''' </summary>
    Public Папка, Sim, Планы As String

    Sub Подготовить()
        Папка = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Папка)
        ' The copy runs through the external cp command, and WaitForExit makes sure it has
        ' finished before any Sim path is used; Папка/fsx does not exist yet, so cp creates it as
        ' the copy.
        Process.Start("cp", "-r """ & Корень & "/stubs/fsx"" """ & Папка & "/fsx""").WaitForExit()
        ' Sim and Планы end with a slash because callers append relative paths to them directly.
        Sim = Папка & "/fsx/"
        Планы = Sim & "Flight Plans/"
        ' Appfolder is where the program keeps its settings file and output images. The
        ' runway-selection state set just below is reset here because it stays in memory between
        ' tests run in one process.
        Appfolder = Папка & "/app"
        Количество_выбранных_полос = 0
        Список_выбранных_полос = ""
        Кнопка_расчет_скоростей = False
    End Sub

    ''' <summary>Записи 1-9 файла настроек, как их пишет обновление_файла_конфига.</summary>
    Sub Записать_настройки(ByVal План As String, Optional ByVal База As String = Nothing, Optional ByVal Вес As String = "62620",
                           Optional ByVal Топливо As Integer = 20000, Optional ByVal Груз As Integer = 0)
        ' On a fresh temp folder Appfolder does not exist yet.
        Directory.CreateDirectory(Appfolder)
        ' Random mode addresses values by 1-based record number, so each FilePut below fills one
        ' fixed record slot.
        FileOpen(1, Appfolder & "\FlightTabletTu154b2FSX.bin", OpenMode.Random)
        FilePut(1, Sim & "project tupolev\LMTu154 B\LMTu154.exe", 1)
        ' With no База given, the stub navdata file under Корень is used.
        FilePut(1, If(База, Корень & "/stubs/navdata/ARPT_RWY.dat"), 2)
        FilePut(1, Топливо, 3)
        FilePut(1, Вес, 4)
        FilePut(1, Груз, 5)
        ' An empty План, as the startup tests pass, leaves the program with no flight plan to
        ' read.
        FilePut(1, План, 6)
        FilePut(1, Sim, 7)
        FilePut(1, Планы, 8)
        FilePut(1, False, 9)
        ' The file is closed before any Form1 starts, because the form reads this same file.
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Show raises Load, so all of the form's startup work runs inside this call; the caller owns
    ''' the form and disposes it.
    ''' </summary>
    Function Запустить() As Form1
        Dim F As New Form1
        F.Show()
        Return F
    End Function

    Function Страница() As String
        ' The checklist page is read as Windows-1251 Cyrillic text.
        Return File.ReadAllText(Sim & "SimObjects/Airplanes/Tu-154B-2/tu154b2_check.htm", Text.Encoding.GetEncoding(1251))
    End Function

    Function Точки_И21() As String
        Return File.ReadAllText(Sim & "Gauges/i21_cfg/I21_PPM.CFG")
    End Function

    ''' <summary>Градусы в виде координаты WorldPosition плана FSX, например N55° 58' 22".</summary>
    Function ГМС(ByVal Градусы As Double, ByVal Буква As String) As String
        ' Worked example: 55.9728 gives 55 degrees and 0.9728×60 = 58.368 minutes; then 0.368×60 =
        ' 22.08 seconds rounds to 22, giving N55° 58' 22".
        Dim Минуты As Double = (Градусы - Math.Floor(Градусы)) * 60
        Return Буква & Math.Floor(Градусы) & "° " & Math.Floor(Минуты) & "' " & Math.Round((Минуты - Math.Floor(Минуты)) * 60) & """"
    End Function

    ''' <summary>План FSX в папке планов из точек "ИМЯ широта долгота" (градусы севера и востока): первая - аэропорт отправления, последняя - назначения.</summary>
    Function Записать_план(ByVal Имя As String, ByVal Эшелон As Integer, ByVal ParamArray Точки As String()) As String
        ' Each point string is split on spaces into name, latitude and longitude; Val parses the
        ' numbers with a dot as the decimal separator.
        Dim Поля = Точки.Select(Function(Точка) Точка.Split(" "c)).ToArray()
        ' Every position gets a fixed altitude of +000000.00.
        Dim Позиции = Поля.Select(Function(Т) ГМС(Val(Т(1)), "N") & "," & ГМС(Val(Т(2)), "E") & ",+000000.00").ToArray()
        Dim Текст As New Text.StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & "<SimBase.Document Type=""AceXML"" version=""1,0"">" & vbCrLf & "    <FlightPlan.FlightPlan>" & vbCrLf)
        Текст.AppendLine("        <FPType>IFR</FPType>" & vbCrLf & "        <CruisingAlt>" & Эшелон & "</CruisingAlt>")
        Текст.AppendLine("        <DepartureID>" & Поля(0)(0) & "</DepartureID>" & vbCrLf & "        <DepartureLLA>" & Позиции(0) & "</DepartureLLA>")
        Текст.AppendLine("        <DestinationID>" & Поля.Last()(0) & "</DestinationID>" & vbCrLf & "        <DestinationLLA>" & Позиции.Last() & "</DestinationLLA>")
        Текст.AppendLine("        <DeparturePosition>GATE 1</DeparturePosition>" & vbCrLf & "        <DepartureName>" & Поля(0)(0) & "</DepartureName>" & vbCrLf & "        <DestinationName>" & Поля.Last()(0) & "</DestinationName>")
        ' Every point, including both airports, is written as an Intersection waypoint in the
        ' order given.
        For i = 0 To Поля.Length - 1
            Текст.AppendLine("        <ATCWaypoint id=""" & Поля(i)(0) & """>" & vbCrLf & "            <ATCWaypointType>Intersection</ATCWaypointType>")
            Текст.AppendLine("            <WorldPosition>" & Позиции(i) & "</WorldPosition>" & vbCrLf & "        </ATCWaypoint>")
        Next
        Текст.AppendLine("    </FlightPlan.FlightPlan>" & vbCrLf & "</SimBase.Document>")
        ' Overwrites any plan with the same name; the full path is returned so it can go straight
        ' into Записать_настройки.
        File.WriteAllText(Планы & Имя, Текст.ToString())
        Return Планы & Имя
    End Function

    ''' <summary>Long.PLN: план в Mineralnye Vody, где точка OKLAD стоит Раз раз подряд.</summary>
    Function План_с_повтором_OKLAD(ByVal Раз As Integer) As String
        Dim План = File.ReadAllText(Планы & "IFR Sheremetyevo to Mineralnye Vody.PLN")
        ' Блок runs from OKLAD's opening tag up to RATIN's opening tag, which is the whole OKLAD
        ' element with its trailing line break. This depends on OKLAD being directly followed by
        ' RATIN in the stub plan.
        Dim Блок = План.Substring(План.IndexOf("        <ATCWaypoint id=""OKLAD"">"), План.IndexOf("        <ATCWaypoint id=""RATIN"">") - План.IndexOf("        <ATCWaypoint id=""OKLAD"">"))
        ' The stub plan has seven points, so Раз copies of OKLAD give 6 + Раз points: Раз = 4
        ' gives 10 and Раз = 45 gives 51.
        File.WriteAllText(Планы & "Long.PLN", План.Replace(Блок, String.Concat(Enumerable.Repeat(Блок, Раз))))
        Return Планы & "Long.PLN"
    End Function

    ''' <summary>Число красных кружков точек на схеме (заливка Brushes.Red, обрывки меньше 10 пикселей не в счет), то есть точек, попавших на картинку.</summary>
    Function Точек_на_схеме(ByVal Файл As String) As Integer
        Dim Число As Integer
        Using Картинка As New Drawing.Bitmap(Файл)
            ' Marks pixels that are already counted, so each red blob is counted only once.
            Dim Пройдено(Картинка.Width - 1, Картинка.Height - 1) As Boolean
            ' Bounds are checked before the array and pixel reads because AndAlso short-circuits.
            ' Only an exact Color.Red match counts, so blended edge pixels are left out.
            Dim Красный = Function(X As Integer, Y As Integer) X >= 0 And Y >= 0 And X < Картинка.Width And Y < Картинка.Height AndAlso Not Пройдено(X, Y) AndAlso Картинка.GetPixel(X, Y).ToArgb() = Drawing.Color.Red.ToArgb()
            For X = 0 To Картинка.Width - 1
                For Y = 0 To Картинка.Height - 1
                    If Красный(X, Y) Then
                        ' Flood-fills the blob with an explicit stack instead of recursion.
                        Dim Стек As New Stack(Of Drawing.Point)({New Drawing.Point(X, Y)})
                        Dim Пикселей As Integer = 1
                        Пройдено(X, Y) = True
                        While Стек.Count > 0
                            Dim Т = Стек.Pop()
                            For Сдвиг = 0 To 8
                                ' Сдвиг 0 to 8 covers the 3×3 neighbourhood: dx = Сдвиг Mod 3 − 1
                                ' and dy = Сдвиг \ 3 − 1, so 5 gives (+1, 0) and 4 gives the pixel
                                ' itself, which is already marked.
                                Dim Сосед As New Drawing.Point(Т.X + Сдвиг Mod 3 - 1, Т.Y + Сдвиг \ 3 - 1)
                                If Красный(Сосед.X, Сосед.Y) Then Пройдено(Сосед.X, Сосед.Y) = True : Стек.Push(Сосед) : Пикселей += 1
                            Next
                        End While
                        ' Blobs under 10 pixels are fragments of points cut off at the image edge
                        ' or overdrawn, so they are not counted.
                        If Пикселей >= 10 Then Число += 1
                    End If
                Next
            Next
        End Using
        Return Число
    End Function

    ''' <summary>
    ''' There is a single shared timer, so only the most recently registered action can still fire.
    ''' </summary>
    Dim Таймер As Timer

    ''' <summary>Когда откроется модальное окно (MsgBox, Выбор_полосы), выполняет с ним Действие; прежнее ожидание, если окно так и не открылось, снимается.</summary>
    Sub Когда_откроется_окно(ByVal Действие As Action(Of Form))
        ' Stops the previous wait so its action cannot run against a window opened later.
        If Таймер IsNot Nothing Then Таймер.Stop()
        Таймер = New Timer With {.Interval = 200}
        AddHandler Таймер.Tick, Sub()
                                    ' Acts on the first modal form it finds.
                                    For Each Окно As Form In Application.OpenForms
                                        If Окно.Modal Then
                                            Таймер.Stop()
                                            Действие(Окно)
                                            ' The timer is stopped before the action runs, so the
                                            ' action happens only once.
                                            Exit For
                                        End If
                                    Next
                                End Sub
        Таймер.Start()
    End Sub

    ''' <summary>Нажимает в окне кнопку с этой надписью (MsgBox и диалоги Mono: "Yes", "Open").</summary>
    Sub Нажать(ByVal Окно As Form, ByVal Надпись As String)
        Окно.Controls.OfType(Of Button)().First(Function(Кнопка) Кнопка.Text = Надпись).PerformClick()
    End Sub
End Module
