Imports Microsoft.Win32
Imports System.IO
Imports System.Text
Imports System.Math


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Вес_для_расчета_числа_пассажиров As String = TextBox_Вес_для_расчета_числа_пассажиров.Text

        'Распаковываем поставляемые файлы
        Directory.CreateDirectory(Appfolder)
        File.WriteAllBytes(Appfolder & "\ARPT_RWY.dat", My.Resources.ARPT_RWY)
        File.WriteAllBytes(Appfolder & "\help.htm", My.Resources.help)
        File.WriteAllBytes(Appfolder & "\help1.htm", My.Resources.help1)
        File.WriteAllBytes(Appfolder & "\help2.png", My.Resources.help2)
        File.WriteAllBytes(Appfolder & "\help3.png", My.Resources.help3)
        File.WriteAllBytes(Appfolder & "\help4.png", My.Resources.help4)
        File.WriteAllBytes(Appfolder & "\help5.png", My.Resources.help5)
        File.WriteAllBytes(Appfolder & "\help6.png", My.Resources.help6)

        'Читаем настройки (записи 1-9, как их пишет обновление_файла_конфига) или создаем файл с настройками по умолчанию
        If File.Exists(файл_конфига) Then
            FileOpen(1, файл_конфига, OpenMode.Random)
            FileGet(1, LoadManager_path, 1)
            FileGet(1, файл_NAV_DATA, 2)
            FileGet(1, Расч_кол_топлива, 3)
            FileGet(1, Вес_для_расчета_числа_пассажиров, 4)
            FileGet(1, коммерческий_груз, 5)
            FileGet(1, PLN, 6)
            FileGet(1, simroot, 7)
            FileGet(1, Путь_к_планам, 8)
            FileGet(1, Больше_не_показывать_про_стоянку, 9)
            FileClose(1)
        Else
            Dim Ключ_FSX As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Microsoft Games\Flight Simulator\10.0")
            If Ключ_FSX IsNot Nothing Then simroot = Ключ_FSX.GetValue("AppPath", "")
            файл_NAV_DATA = Appfolder & "\ARPT_RWY.dat"
            LoadManager_path = simroot & "project tupolev\LMTu154 B\LMTu154.exe"
            обновление_файла_конфига()
        End If

        TextBox_LM.Text = LoadManager_path
        TextBox_NAV_DATA.Text = файл_NAV_DATA
        TextBox_Simroot.Text = simroot
        TextBox_путь_к_планам.Text = Путь_к_планам
        TextBox_топливо.Text = Расч_кол_топлива
        TextBox_Вес_для_расчета_числа_пассажиров.Text = Вес_для_расчета_числа_пассажиров
        TextBox_коммерческий_груз.Text = коммерческий_груз
        If PLN <> "" Then
            PLN_без_пути = IO.Path.GetFileNameWithoutExtension(PLN)
            Label_PLN.Text = PLN_без_пути
        End If

        'Справочник и контрольный лист в наколенном планшете симулятора
        If Directory.Exists(simroot & "SimObjects\Airplanes\Tu-154B-2") Then
            File.WriteAllBytes(simroot & "SimObjects\Airplanes\Tu-154B-2\tu154b2_ref.htm", My.Resources.tu154b2_ref)
            Интеграция_в_планшет()
        End If

        обновление_диаграммы()
        Создаем_Html()

        WebBrowser1.Navigate(simroot & "SimObjects\Airplanes\Tu-154B-2\tu154b2_check.htm")
        WebBrowser3.Navigate(Appfolder & "\help.htm")
        WebBrowser4.Navigate(Appfolder & "\help1.htm")
    End Sub

    Sub обновление_диаграммы()
        Dim size As New Size
        Dim point As New Point

        size.Width = общий_вес_груза_в_багажниках / 200
        ' Size is a structure copied on each assignment, so this height of 35 carries into every
        ' later bar that reuses size; only Width changes below.
        size.Height = 35
        PictureBox_Багаж.Size = size

        число_пассажиров = CInt((CDbl(TextBox_Вес_для_расчета_числа_пассажиров.Text) - 54520) / 81) + 1

        ' The count above is rounded by CInt, which rounds halves to even. Example: a weight of
        ' 62620 gives (62620 − 54520) / 81 = 100, plus 1 = 101 passengers, and baggage on the next
        ' line is 20 each, 2020.
        TextBox_число_пассажиров.Text = число_пассажиров
        TextBox_багаж_пассажиров.Text = число_пассажиров * 20


        вес_пассажиров_и_экипажа = CDbl(TextBox_Вес_для_расчета_числа_пассажиров.Text) - 53189

        Dim Трата_топлива As Integer

        ' The passenger bar starts where the cargo bar ends; cargo of 4000 puts it at x = 318.
        point.X = 298 + CInt(общий_вес_груза_в_багажниках / 200)
        point.Y = 112
        size.Width = вес_пассажиров_и_экипажа / 200    '228/5=45.6 (4560 кг)
        PictureBox_пассажиры.Left = point.X
        PictureBox_пассажиры.Size = size

        '-----Ограничение веса топлива: суммарный вес груза, пассажиров и топлива не более 47,0 т-----

        If (общий_вес_груза_в_багажниках + вес_пассажиров_и_экипажа + TextBox_топливо.Text) >= 47000 Then

            ' This branch is reached when cargo, passengers and fuel sum to 47000 or more,
            ' equality included. Fuel is cut to the remainder and shown red; e.g. cargo 10000 and
            ' passengers 9000 leave 28000. The text box enters the sum by implicit conversion, so
            ' non-numeric text throws.
            TextBox_топливо.ForeColor = Drawing.Color.Red
            TextBox_топливо.Text = 47000 - общий_вес_груза_в_багажниках - вес_пассажиров_и_экипажа
        Else

            TextBox_топливо.ForeColor = Drawing.Color.Black
        End If
        '-----Конец об ограничение веса топлива---------------------------------------

        вес_фактический = CDbl(TextBox_Вес_для_расчета_числа_пассажиров.Text) + общий_вес_груза_в_багажниках + CDbl(TextBox_топливо.Text)
        ' This must follow the limit above so that the takeoff weight uses the clipped fuel.
        TextBox_взлетный_вес.Text = вес_фактический

        point.X = 298 + CInt(общий_вес_груза_в_багажниках / 200) + CInt(вес_пассажиров_и_экипажа / 200)
        ' The bars share a scale of 125 units beyond x = 298, at 200 per unit. Fuel past the end
        ' of the scale is drawn as a second bar and reported in Label7. Example: cargo 4000 (20),
        ' passengers 9000 (45) and fuel 14000 (70) give 135 > 125, so 10 units (2000) overflow.
        ' Then 2000 / 151 / 60 = 0.22, shown as 0 h 13 min.
        If CInt(общий_вес_груза_в_багажниках / 200) + CInt(вес_пассажиров_и_экипажа / 200) + CInt(CDbl(TextBox_топливо.Text) / 200) > 125 Then

            Трата_топлива = CDbl(TextBox_топливо.Text) / 200 - (125 - CInt(общий_вес_груза_в_багажниках / 200) - CInt(вес_пассажиров_и_экипажа / 200))
            Dim Часы_полета As Integer
            Dim Минуты_полета As Integer
            Часы_полета = Floor(Трата_топлива * 200 / 151 / 60)
            Минуты_полета = (Трата_топлива * 200 / 151 / 60 - Часы_полета) * 60
            Label7.Text = Трата_топлива * 200 & " т = " & Часы_полета & " час. " & Минуты_полета & " мин. полета"

            size.Width = 125 - CInt(общий_вес_груза_в_багажниках / 200) - CInt(вес_пассажиров_и_экипажа / 200)      '875/7=125
            PictureBox_топливо.Left = point.X
            PictureBox_топливо.Size = size
            ' The overflow bar always starts at the fixed end of the scale, x = 423.
            point.X = 298 + 125

            size.Width = Трата_топлива
            PictureBox_топливо_израсходовать.Left = point.X
            PictureBox_топливо_израсходовать.Size = size
        Else
            size.Width = CDbl(TextBox_топливо.Text) / 200       '1365/7=195   расход топлива 105per1min,  105/60=1,75 -> 10 мин. = 17,5 (т) = 140 см на диаграмме
            PictureBox_топливо.Left = point.X
            PictureBox_топливо.Size = size
            ' Zeroing the overflow bar and clearing Label7 removes what an earlier call drew.
            size.Width = 0
            PictureBox_топливо_израсходовать.Size = size
            Label7.Text = ""
        End If

    End Sub

    Private Sub Button_расчитать_скорости_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_расчитать_скорости.Click
        Dim Груз_в_багажнике As Integer
        Dim Посадочный_вес As Double

        коммерческий_груз = TextBox_коммерческий_груз.Text
        Расч_кол_топлива = TextBox_топливо.Text

        'Сначала пересчитываем число пассажиров и их багаж, затем весь груз раскладываем по семи багажникам (остаток - в первый)
        общий_вес_груза_в_багажниках = коммерческий_груз
        обновление_диаграммы()
        общий_вес_груза_в_багажниках = CInt(TextBox_багаж_пассажиров.Text) + коммерческий_груз
        Груз_в_багажнике = общий_вес_груза_в_багажниках \ 7
        TextBox_багажник1.Text = Груз_в_багажнике + общий_вес_груза_в_багажниках Mod 7
        TextBox_багажник2.Text = Груз_в_багажнике
        TextBox_багажник3.Text = Груз_в_багажнике
        TextBox_багажник4.Text = Груз_в_багажнике
        TextBox_багажник5.Text = Груз_в_багажнике
        TextBox_багажник6.Text = Груз_в_багажнике
        TextBox_багажник7.Text = Груз_в_багажнике
        обновление_диаграммы()

        'Скорости растут как корень из веса: V1, Vr, V2 - 255, 275, 300 км/ч при 98000 кг (закрылки 28), Vref - 265 км/ч при 78000 кг (закрылки 45)
        V1 = CInt(255 * Sqrt(вес_фактический / 98000))
        Vr = CInt(275 * Sqrt(вес_фактический / 98000))
        V2 = CInt(300 * Sqrt(вес_фактический / 98000))
        Посадочный_вес = вес_фактический - CDbl(TextBox_топливо.Text) + CDbl(TextBox_остаток_топлива_при_посадке.Text)
        Vref = CInt(265 * Sqrt(Посадочный_вес / 78000))

        Кнопка_расчет_скоростей = True
        обновление_файла_конфига()
        Создаем_Html()

        WebBrowser1.Navigate(simroot & "SimObjects\Airplanes\Tu-154B-2\tu154b2_check.htm")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Process.Start(LoadManager_path)
    End Sub

    ''' <summary>
    ''' Clearing Кнопка_расчет_скоростей makes Процедура_выбора_полосы show the runway dialog on its
    ''' next call. Cancel leaves everything as it was. The level check runs before the flight-rules
    ''' check, and each may rewrite the plan file and rebuild the page. The config is written only
    ''' after both.
    ''' </summary>
    Private Sub Кнопка_Выбрать_План_полета(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click        ' Нажатие кнопки выбор плана полета

        Кнопка_расчет_скоростей = False

        If Directory.Exists(Путь_к_планам) = True Then
            Directory.SetCurrentDirectory(Путь_к_планам)
        End If

        OpenFileDialog2.Filter = "Планы полетов |*.PLN"
        OpenFileDialog2.InitialDirectory = Путь_к_планам
        ' An empty FileName keeps the dialog from preselecting the previous plan.
        OpenFileDialog2.FileName = ""
        'Проверяем был ли нажат Cancel (то есть отмена выбора файла) 
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            'выходим из обработчика процедуры АПП
            Exit Sub
        End If

        'Действия не произведены, если пользователь отменил выбор. 
        'Далее идет действие при обычном одном выбранном файле.

        'запоминаем имя выбранного плана
        PLN_без_пути = FileIO.FileSystem.GetName(OpenFileDialog2.FileName)
        PLN_без_пути = IO.Path.GetFileNameWithoutExtension(PLN_без_пути)   'и убираем расширение .PLN, чтобы сравнивать только с кодом аэропорта
        Label_PLN.Text = PLN_без_пути
        PLN = OpenFileDialog2.FileName

        Количество_выбранных_полос = 0

        Создаем_Html()

        'Проверка на возможность лететь выбранным эшелоном
        Подходы_не_рассчитываются = False
        If CruisingAlt < 30000 Then
            Смена_эшелона()
        End If

        'Проверка на тип полета IFR или VFR
        If FPType = "VFR" Then
            Смена_типа_плана()
        End If

        обновление_файла_конфига()

        WebBrowser1.Navigate(simroot & "SimObjects\Airplanes\Tu-154B-2\tu154b2_check.htm")

    End Sub

    Private Sub Кнопка_Обратно(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click         '  Кнопка открытия веб страницы  ОБРАТНО !!!!

        Кнопка_расчет_скоростей = False

        Dim Папка_к_плану, Имя_плана As String


        Dim Текст_вопросов As String
        Dim Эшелон As Integer
        Dim Ответ_на_вопросы As MsgBoxResult
        Dim Нужен_новый_план As Boolean = True

        Папка_к_плану = IO.Path.GetDirectoryName(PLN)

        Имя_плана = "IFR " & DestinationName & " to " & DepartureName & ".PLN"

        ' Yes loads the existing return plan, No falls through and overwrites it with a new one,
        ' and Cancel keeps the current plan. MsgBoxResult and DialogResult share numeric values,
        ' so these comparisons hold.
        If File.Exists(Папка_к_плану & "\" & Имя_плана) Then
            Текст_вопросов = "План """ & Имя_плана.Replace(".PLN", "") & """ уже существует." & vbCrLf _
                            & vbCrLf _
                            & "Нажмите ""Да"", чтобы загрузить существующий план или ""Нет"", чтобы создать новый обратный план на основе открытого плана."
            Ответ_на_вопросы = MsgBox(Текст_вопросов, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, "Внимание!")

            If Ответ_на_вопросы = Windows.Forms.DialogResult.Yes Then
                PLN = Папка_к_плану & "\" & Имя_плана
                PLN_без_пути = IO.Path.GetFileNameWithoutExtension(PLN)
                Label_PLN.Text = PLN_без_пути
                Создаем_Html()
                Нужен_новый_план = False
            ElseIf Ответ_на_вопросы = Windows.Forms.DialogResult.No Then
                'Продолжаем процедуру создания нового плана.
            Else
                'Ни чего не делаем.
                Нужен_новый_план = False
            End If
        End If

        If Нужен_новый_план Then

            Эшелон = 0
            ' This mapping is the reverse of Смена_эшелона. Here a direction of 180 or less gives
            ' 35000 or 38000, and above 180 gives 33000 or 36000. A route shorter than 650 takes
            ' the lower level of each pair.
            If Направление_полета <= 180 Then
                If Протяженность_трассы < 650 Then
                    Эшелон = 35000
                Else
                    Эшелон = 38000
                End If
            Else
                If Протяженность_трассы < 650 Then
                    Эшелон = 33000
                Else
                    Эшелон = 36000
                End If
            End If

            Текст_вопросов = "Изменить эшелон " & CruisingAlt & " ft на рекомендуемый для обратного полета " & Эшелон & " ft?"
            Ответ_на_вопросы = MsgBox(Текст_вопросов, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, "Внимание!")

            If Ответ_на_вопросы = Windows.Forms.DialogResult.Yes Then
                Создаем_обратный_план(Эшелон)   'Создаем обратный план с рекомендуемым эшелоном
                PLN_без_пути = IO.Path.GetFileNameWithoutExtension(PLN)
                Label_PLN.Text = PLN_без_пути
                Создаем_Html()
            ElseIf Ответ_на_вопросы = Windows.Forms.DialogResult.No Then
                Создаем_обратный_план(CruisingAlt)   'Создаем обратный план с эшелоном открытого плана
                PLN_без_пути = IO.Path.GetFileNameWithoutExtension(PLN)
                Label_PLN.Text = PLN_без_пути
                Создаем_Html()
            ElseIf Ответ_на_вопросы = Windows.Forms.DialogResult.Cancel Then
                ' Record 6 of the config file holds the plan path, so Cancel goes back to the
                ' stored plan instead of creating one.
                FileOpen(1, файл_конфига, OpenMode.Random)
                FileGet(1, PLN, 6)      'путь к плану
                FileClose(1)
                PLN_без_пути = IO.Path.GetFileNameWithoutExtension(PLN)
                Label_PLN.Text = PLN_без_пути
                Создаем_Html()
            End If

            MsgBox("Для созданного плана полета назначена стартовая стоянка ""GATE 1"". Рекомендуется изменить стоянку, указав реальную. Для изменения стоянки нажмите кнопку ""GATE 1"".")

        End If

        обновление_файла_конфига()

        WebBrowser1.Navigate(simroot & "SimObjects\Airplanes\Tu-154B-2\tu154b2_check.htm")        'Переход на страницу плана полета

    End Sub

    'Чтение плана полета PLN построчно: заголовок плана и точки маршрута (Waypoint с индексом wp)
    Sub Читаем_план_полета()
        Dim sr As IO.StreamReader
        Dim прочитанная_строка As String
        Dim Координаты As String()

        sr = New IO.StreamReader(PLN)
        While sr.Peek() <> -1
            прочитанная_строка = sr.ReadLine()

            If InStr(прочитанная_строка, "<FPType>") Then FPType = xml_значение(прочитанная_строка, "FPType")
            If InStr(прочитанная_строка, "<CruisingAlt>") Then CruisingAlt = Val(xml_значение(прочитанная_строка, "CruisingAlt"))
            If InStr(прочитанная_строка, "<DepartureID>") Then DepartureID = xml_значение(прочитанная_строка, "DepartureID")
            If InStr(прочитанная_строка, "<DestinationID>") Then DestinationID = xml_значение(прочитанная_строка, "DestinationID")
            If InStr(прочитанная_строка, "<DepartureLLA>") Then
                DepartureLLA = xml_значение(прочитанная_строка, "DepartureLLA")
                Координаты = DepartureLLA.Split(",".ToCharArray)
                Departure_широта = Координаты(0)
                Departure_долгота = Координаты(1)
            End If
            If InStr(прочитанная_строка, "<DestinationLLA>") Then
                DestinationLLA = xml_значение(прочитанная_строка, "DestinationLLA")
                Координаты = DestinationLLA.Split(",".ToCharArray)
                Destination_широта = Координаты(0)
                Destination_долгота = Координаты(1)
            End If
            If InStr(прочитанная_строка, "<DepartureName>") Then DepartureName = xml_значение(прочитанная_строка, "DepartureName")
            If InStr(прочитанная_строка, "<DestinationName>") Then DestinationName = xml_значение(прочитанная_строка, "DestinationName")
            If InStr(прочитанная_строка, "<DeparturePosition>") Then Позиция = xml_значение(прочитанная_строка, "DeparturePosition")

            'Точки маршрута: от тега <ATCWaypoint id="..."> до закрывающего
            If InStr(прочитанная_строка, "<ATCWaypoint id=") Then Waypoint(wp) = прочитанная_строка.Split(Chr(34))(1)
            If InStr(прочитанная_строка, "<ATCWaypointType>") Then ATCWaypointType(wp) = xml_значение(прочитанная_строка, "ATCWaypointType")
            If InStr(прочитанная_строка, "<WorldPosition>") Then
                WaypointPos(wp) = xml_значение(прочитанная_строка, "WorldPosition")
                Координаты = WaypointPos(wp).Split(",".ToCharArray)
                Waypoint_широта(wp) = Координаты(0)
                Waypoint_долгота(wp) = Координаты(1)
            End If
            If InStr(прочитанная_строка, "</ATCWaypoint>") Then wp += 1
        End While
        sr.Close()

        Направление_полета = Курс_на_точку(Departure_широта, Departure_долгота, Destination_широта, Destination_долгота)
    End Sub

    'Чтение полос аэропорта назначения из навигационной базы (ICAO,название,полоса,курс,ИЛС,длина,широта торца,долгота торца)
    Sub Читаем_ARPT_RWY()
        Dim sr As IO.StreamReader
        Dim Поля As String()

        DepartureAP = DepartureName
        DestinationAP = DestinationName

        If File.Exists(файл_NAV_DATA) Then
            sr = New IO.StreamReader(файл_NAV_DATA)
            While sr.Peek() <> -1
                Поля = sr.ReadLine().Split(",".ToCharArray)
                If Поля(0) = DepartureID Then DepartureAP = Поля(1)
                If Поля(0) = DestinationID Then
                    DestinationAP = Поля(1)
                    номер_полосы(количество_полос) = Поля(2)
                    курс_полосы(количество_полос) = Поля(3)
                    частота_ИЛС_полосы(количество_полос) = Val(Поля(4))
                    длина_полосы(количество_полос) = Val(Поля(5))
                    Широта_торца_полосы(количество_полос) = Val(Поля(6))
                    Долгота_торца_полосы(количество_полос) = Val(Поля(7))
                    количество_полос += 1
                End If
            End While
            sr.Close()
        End If
    End Sub

    'Чтение приводных радиостанций (PPT_NDB.dat рядом с навигационной базой: широта,долгота,позывной,название,кГц) в 100 км от аэропорта назначения
    Sub Читаем_PPT_NDB()
        Dim sr As IO.StreamReader
        Dim Поля As String()
        Dim Файл_NDB As String

        Количество_NDB = 0
        If File.Exists(файл_NAV_DATA) = False Then Exit Sub
        Файл_NDB = Path.GetDirectoryName(файл_NAV_DATA) & "\PPT_NDB.dat"
        If File.Exists(Файл_NDB) = False Then Exit Sub

        sr = New IO.StreamReader(Файл_NDB)
        While sr.Peek() <> -1 And Количество_NDB <= 50
            Поля = sr.ReadLine().Split(",".ToCharArray)
            If Дистанция2(Поля(0), Поля(1), град_мин_сек_в_дес_дробь(Destination_широта), град_мин_сек_в_дес_дробь(Destination_долгота)) <= 100 Then
                For i As Integer = 0 To 4
                    NDB(Количество_NDB, i) = Поля(i)
                Next
                Количество_NDB += 1
            End If
        End While
        sr.Close()
    End Sub

    Sub Создаем_обратный_план(ByVal Эшелон As Integer)
        Dim Путь_к_обратному_плану As String
        ' Elements 0 to 50 hold up to 51 waypoints, as many as Waypoint() holds; element 51 takes
        ' the footer lines after the last one.
        Dim Массив_для_xml_создания_обратного_плна(51) As String
        Dim FileStream As System.IO.StreamWriter
        Dim enc As System.Text.Encoding
        Dim sr As IO.StreamReader
        Dim счетчик_заполнения As Integer = 0
        Dim прочитанная_строка As String
        Dim Название_плана, Путь As String
        Dim i As Integer

        sr = New IO.StreamReader(PLN)

        While sr.Peek() <> -1
            прочитанная_строка = sr.ReadLine()

            ' Each waypoint block begins at a line holding "<ATCWaypoint id=" and is stored
            ' without its closing tag. Header lines gathered before the first waypoint land in
            ' element 0 and are overwritten here. Lines after the last closing tag go to an
            ' element that is never written. So only waypoints survive, and the header and footer
            ' are written fresh below.
            If InStr(прочитанная_строка, "<ATCWaypoint id=") Then               'Откладываем в отдельный массив значения от этого тега до закрывающегося
                Массив_для_xml_создания_обратного_плна(счетчик_заполнения) = прочитанная_строка
                прочитанная_строка = sr.ReadLine()
            End If

            If InStr(прочитанная_строка, "</ATCWaypoint>") Then             'Записываем в отдельный массив элементы точек маршрута
                счетчик_заполнения += 1
            Else
                Массив_для_xml_создания_обратного_плна(счетчик_заполнения) = Массив_для_xml_создания_обратного_плна(счетчик_заполнения) + vbCrLf + прочитанная_строка
            End If
        End While

        sr.Close()

        Путь = IO.Path.GetDirectoryName(PLN)

        Название_плана = "IFR " & DestinationName & " to " & DepartureName & ".PLN"
        Путь_к_обратному_плану = Путь & "\" & Название_плана

        ' PLN points at the new file before it is written, so the caller's
        ' GetFileNameWithoutExtension(PLN) already sees the return plan.
        PLN = Путь_к_обратному_плану

        enc = System.Text.Encoding.GetEncoding("utf-8")
        FileStream = New System.IO.StreamWriter(Путь_к_обратному_плану, False, enc)  'False - перезаписать файл

        FileStream.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        FileStream.WriteLine("")
        FileStream.WriteLine("<SimBase.Document Type=""AceXML"" version=""1,0"">")
        FileStream.WriteLine("    <Descr>AceXML Document</Descr>")
        FileStream.WriteLine("    <FlightPlan.FlightPlan>")
        FileStream.WriteLine("        <Title>" & DestinationID & " to " & DepartureID & "</Title>")
        FileStream.WriteLine("        <FPType>IFR</FPType>")
        FileStream.WriteLine("        <RouteType>HighAlt</RouteType>")
        FileStream.WriteLine("        <CruisingAlt>" & Эшелон & "</CruisingAlt>")
        ' The departure fields take the Destination values and the destination fields take the
        ' Departure values, matching the file name built above.
        FileStream.WriteLine("        <DepartureID>" & DestinationID & "</DepartureID>")
        FileStream.WriteLine("        <DepartureLLA>" & DestinationLLA & "</DepartureLLA>")
        FileStream.WriteLine("        <DestinationID>" & DepartureID & "</DestinationID>")
        FileStream.WriteLine("        <DestinationLLA>" & DepartureLLA & "</DestinationLLA>")
        FileStream.WriteLine("        <Descr>" & DestinationID & ", " & DepartureID & "</Descr>")
        FileStream.WriteLine("        <DeparturePosition>GATE 1</DeparturePosition>")
        FileStream.WriteLine("        <DepartureName>" & DestinationName & "</DepartureName>")
        FileStream.WriteLine("        <DestinationName>" & DepartureName & "</DestinationName>")
        FileStream.WriteLine("        <AppVersion>")
        FileStream.WriteLine("            <AppVersionMajor>10</AppVersionMajor>")
        FileStream.WriteLine("            <AppVersionBuild>61637</AppVersionBuild>")
        FileStream.WriteLine("        </AppVersion>")

        ' Blocks are written last to first with their own lines untouched, so only the order of
        ' waypoints is reversed. Each closing tag is re-added with a fixed indent.
        For i = счетчик_заполнения - 1 To 0 Step -1
            FileStream.WriteLine(Массив_для_xml_создания_обратного_плна(i))     'записываем точки маршрута в обратном порядке
            FileStream.WriteLine("        </ATCWaypoint>")
        Next


        FileStream.WriteLine("    </FlightPlan.FlightPlan>")
        FileStream.WriteLine("</SimBase.Document>")
        FileStream.Close()

    End Sub

    Sub Интеграция_в_планшет()           'Добавление в Aircraft.cfg контрольного листа и справочника
        Dim Наличие_киллиста As Boolean

        If File.Exists(simroot & "SimObjects\Airplanes\Tu-154B-2\Aircraft.cfg") Then
            Dim sr As IO.StreamReader
            Dim прочитанная_строка As String

            'Проверим, имеется ли уже сылка на контрольный лист в файле Aircraft.cfg
            sr = New IO.StreamReader(simroot & "SimObjects\Airplanes\Tu-154B-2\Aircraft.cfg")

            While sr.Peek() <> -1
                прочитанная_строка = sr.ReadLine()
                ' Only an exact, empty "kb_checklists=" line triggers the rewrite. After one run
                ' that line no longer matches, so later runs leave the file alone. kb_reference is
                ' filled only during that same pass.
                If прочитанная_строка = "kb_checklists=" Then
                    Наличие_киллиста = True
                End If
            End While

            sr.Close()

            If Наличие_киллиста = True Then
                Dim Encoding As System.Text.Encoding
                Dim Файл_для_перезаписи As System.IO.StreamWriter
                Dim Счетчик, Счетчик_2 As Integer
                ' Filling starts at index 1, so the file may have at most 3000 lines.
                Dim Массив_для_интеграции(3000) As String

                ' Code page 1251 is used for both reading and writing, so Cyrillic text stored in
                ' that code page comes back unchanged.
                Encoding = System.Text.Encoding.GetEncoding(1251)

                Счетчик = 1
                sr = New IO.StreamReader(simroot & "SimObjects\Airplanes\Tu-154B-2\Aircraft.cfg", Encoding)

                While sr.Peek() <> -1
                    Массив_для_интеграции(Счетчик) = sr.ReadLine()

                    If Массив_для_интеграции(Счетчик) = "kb_checklists=" Then
                        Массив_для_интеграции(Счетчик) = "kb_checklists=tu154b2_check"
                    End If

                    If Массив_для_интеграции(Счетчик) = "kb_reference=" Then
                        Массив_для_интеграции(Счетчик) = "kb_reference=tu154b2_ref"
                    End If

                    Счетчик = Счетчик + 1
                End While

                sr.Close()  'Закрыли считывание информации

                Счетчик_2 = Счетчик - 1

                ' Clearing the attributes lets the writer open a read-only file.
                File.SetAttributes(simroot & "SimObjects\Airplanes\Tu-154B-2\Aircraft.cfg", FileAttributes.Normal) 'Скидываем атрибуты

                'Все перезаписываем в файл
                Файл_для_перезаписи = New System.IO.StreamWriter(simroot & "SimObjects\Airplanes\Tu-154B-2\Aircraft.cfg", False, Encoding)

                For Счетчик = 1 To Счетчик_2
                    Файл_для_перезаписи.WriteLine(Массив_для_интеграции(Счетчик))
                Next

                Файл_для_перезаписи.Close()  'И закрываем
            End If
        End If
    End Sub

    Sub копирование_стоянки()
        Dim Переменная_счетчик As Integer

        If Directory.Exists(Путь_к_планам) = True Then
            Directory.SetCurrentDirectory(Путь_к_планам)
        End If

        OpenFileDialog2.Filter = "Планы полетов |*.PLN"
        OpenFileDialog2.InitialDirectory = Путь_к_планам
        OpenFileDialog2.FileName = ""
        'Проверяем был ли нажат Cancel (то есть отмена выбора файла) 
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            'выходим из обработчика процедуры АПП
            Exit Sub
        End If

        'Действия не произведены, если пользователь отменил выбор. 
        'Далее идет действие при обычном одном выбранном файле.

        'Переменные
        Dim Название_плана As String
        Dim Файл_для_перезаписи As System.IO.StreamWriter
        Dim Кодировка As System.Text.Encoding
        Dim Номер_строки_перезаписи As Integer
        Dim Стоянка_из_плана As String
        Название_плана = FileIO.FileSystem.GetName(OpenFileDialog2.FileName)

        Dim sr As IO.StreamReader
        Dim прочитанная_строка As String
        Стоянка_из_плана = "GATE1" 'Начальное значение по умолчанию, если стоянка не включена в выбранный план.
        ' Название_плана holds only a file name, so it is looked up relative to the current
        ' directory. That directory was set to Путь_к_планам above only if the folder exists. If
        ' the file is not found, the default stays.
        If File.Exists(Название_плана) Then
            sr = New IO.StreamReader(Название_плана)
            While sr.Peek() <> -1
                прочитанная_строка = sr.ReadLine()
                ' If several lines match, the last one wins.
                If InStr(прочитанная_строка, "<DeparturePosition>") Then
                    Стоянка_из_плана = xml_значение(прочитанная_строка, "DeparturePosition")
                End If
            End While
            sr.Close()
        End If

        Dim Массив_для_интеграции_стоянки(500) As String
        Dim Счетчик_интеграции As Integer
        'Считываем строки текущего плана
        Номер_строки_перезаписи = 1
        ' Every line of the current plan containing "<DeparturePosition>" is replaced at a fixed
        ' indent. A plan without such a line is written back unchanged, yet the button still shows
        ' the new value.
        sr = New IO.StreamReader(PLN)
        While sr.Peek() <> -1
            Массив_для_интеграции_стоянки(Номер_строки_перезаписи) = sr.ReadLine()

            'Заменяем стоянку на стоянку из выбранного плана.
            If InStr(Массив_для_интеграции_стоянки(Номер_строки_перезаписи), "<DeparturePosition>") Then
                Массив_для_интеграции_стоянки(Номер_строки_перезаписи) = "        <DeparturePosition>" & Стоянка_из_плана & "</DeparturePosition>"
            End If

            Номер_строки_перезаписи += 1
        End While
        sr.Close()
        Счетчик_интеграции = Номер_строки_перезаписи - 1

        'Перезаписываем строки
        File.SetAttributes(PLN, FileAttributes.Normal) 'Скидываем атрибуты
        Кодировка = System.Text.Encoding.GetEncoding("utf-8")
        Файл_для_перезаписи = New System.IO.StreamWriter(PLN, False, Кодировка)
        For Переменная_счетчик = 1 To Счетчик_интеграции
            Файл_для_перезаписи.WriteLine(Массив_для_интеграции_стоянки(Переменная_счетчик))
        Next
        Файл_для_перезаписи.Close()

        Кнопка_стоянка.Text = Стоянка_из_плана

    End Sub

    Sub Процедура_выбора_полосы()

        ' When Кнопка_расчет_скоростей is True, the earlier runway list is kept and the dialog is
        ' skipped.
        If Кнопка_расчет_скоростей = False Then
            Список_выбранных_полос = ""
            Количество_выбранных_полос = 0

            'процедура выбора полосы
            F2 = New Выбор_полосы()
            F2.ShowDialog()         'показываем форму в виде модального диалога
        End If

        Список_выбранных_полос_массив = Список_выбранных_полос.Split(",".ToCharArray)

    End Sub

    'Если в планируемом плане меньший эшелон, чем 30000, предлагаем задать оптимальный
    Sub Смена_эшелона()
        Dim Текст_вопросов As String
        Dim Ответ_на_вопросы As MsgBoxResult
        Dim Эшелон As Integer


        Текст_вопросов = "Эшелон " & CruisingAlt & " ft в выбранном плане слишком низкий для данного типа самолета. Задать оптимальный эшелон для этого плана полета?"
        Ответ_на_вопросы = MsgBox(Текст_вопросов, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, "Внимание!")

        ' Yes rewrites every <CruisingAlt> line of PLN. A direction of 180 or less gives 33000
        ' (route under 650) or 36000, otherwise 35000 or 38000. No keeps the level and sets
        ' Подходы_не_рассчитываются before the page is rebuilt; in this file the flag is cleared only
        ' when a plan is picked with Button3.
        If Ответ_на_вопросы = Windows.Forms.DialogResult.Yes Then
            Эшелон = 0
            If Направление_полета <= 180 Then
                If Протяженность_трассы < 650 Then
                    Эшелон = 33000
                Else
                    Эшелон = 36000
                End If
            Else
                If Протяженность_трассы < 650 Then
                    Эшелон = 35000
                Else
                    Эшелон = 38000
                End If
            End If

            'Перезаписываем файл плана (который в переменной PLN) с новым эшелоном
            'Номера строк
            Dim Номер_строки_перезаписи As Integer
            ' Indices 1 to 500 are used, so the plan may have at most 500 lines; the same holds in
            ' копирование_стоянки and Смена_типа_плана.
            Dim Строки_плана(500) As String
            Dim Счетчик_интеграции As Integer
            'Считываем строки выбранного плана
            Номер_строки_перезаписи = 1
            Dim sr As IO.StreamReader
            sr = New IO.StreamReader(PLN)
            While sr.Peek() <> -1
                Строки_плана(Номер_строки_перезаписи) = sr.ReadLine()

                If InStr(Строки_плана(Номер_строки_перезаписи), "<CruisingAlt>") Then
                    Строки_плана(Номер_строки_перезаписи) = "        <CruisingAlt>" & Эшелон & "</CruisingAlt>"
                End If

                Номер_строки_перезаписи += 1
            End While
            sr.Close()
            Счетчик_интеграции = Номер_строки_перезаписи - 1

            'Перезаписываем строки
            File.SetAttributes(PLN, FileAttributes.Normal) 'Скидываем атрибуты
            Dim Кодировка As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
            Dim Файл_для_перезаписи As System.IO.StreamWriter
            Файл_для_перезаписи = New System.IO.StreamWriter(PLN, False, Кодировка)
            For Номер_строки_перезаписи = 1 To Счетчик_интеграции
                Файл_для_перезаписи.WriteLine(Строки_плана(Номер_строки_перезаписи))
            Next
            Файл_для_перезаписи.Close()

            Создаем_Html()

        ElseIf Ответ_на_вопросы = Windows.Forms.DialogResult.No Then

            Подходы_не_рассчитываются = True               'отключаем на взлете разворот за точку взлета


            Создаем_Html()      'перезаписываем htm файл для удаления первых двух точек и строки на первое ППМ

        ElseIf Ответ_на_вопросы = Windows.Forms.DialogResult.Cancel Then
            ' Cancel drops the selected plan and returns to the path stored in record 6 of the
            ' config file.
            FileOpen(1, файл_конфига, OpenMode.Random)
            FileGet(1, PLN, 6)      'путь к плану
            FileClose(1)
            PLN_без_пути = IO.Path.GetFileNameWithoutExtension(PLN)
            Label_PLN.Text = PLN_без_пути
            Создаем_Html()
        End If

    End Sub

    Sub Смена_типа_плана()
        Dim Текст_вопросов As String
        Dim Ответ_на_вопросы As MsgBoxResult

        Текст_вопросов = "Выбранный план имеет тип VFR (по правилам визуального полета). " _
                        & "Если вы полетите по правилам визуального полета, вас не будут контролировать диспетчеры, а посадку разрешат только в случае ПМУ (простых метео условий). " _
                        & "Для данного типа самолета требуется летать по правилам полета по приборам (IFR). " _
                        & "Изменить тип плана?"

        Ответ_на_вопросы = MsgBox(Текст_вопросов, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, "Внимание!")

        If Ответ_на_вопросы = Windows.Forms.DialogResult.Yes Then

            'Перезаписываем файл плана (который в переменной PLN) с типом IFR
            'Номера строк
            Dim Номер_строки_перезаписи As Integer
            Dim Строки_плана(500) As String
            Dim Счетчик_интеграции As Integer
            Dim Новый_PLN As String

            'Считываем строки выбранного плана
            Номер_строки_перезаписи = 1
            Dim sr As IO.StreamReader
            sr = New IO.StreamReader(PLN)
            While sr.Peek() <> -1
                Строки_плана(Номер_строки_перезаписи) = sr.ReadLine()


                If InStr(Строки_плана(Номер_строки_перезаписи), "<FPType>") Then
                    Строки_плана(Номер_строки_перезаписи) = "        <FPType>IFR</FPType>"
                End If

                Номер_строки_перезаписи += 1
            End While
            sr.Close()
            Счетчик_интеграции = Номер_строки_перезаписи - 1

            Новый_PLN = PLN
            ' InStr and Replace are case-sensitive; only the file name has "VFR" turned into "IFR",
            ' so the new plan stays in the same folder. The lines are already in memory, so the old
            ' file is deleted before the new one is written. Without "VFR" in the file name the file
            ' is overwritten in place.
            If InStr(Новый_PLN, "VFR") Then
                Новый_PLN = IO.Path.GetDirectoryName(PLN) & "\" & IO.Path.GetFileName(PLN).Replace("VFR", "IFR")

                'Удаляем VFR план, т.к. не будет использоваться, а уже переписан в IFR
                File.Delete(PLN)
            End If

            'Перезаписываем строки
            Dim Кодировка As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
            Dim Файл_для_перезаписи As System.IO.StreamWriter
            Файл_для_перезаписи = New System.IO.StreamWriter(Новый_PLN, False, Кодировка)
            For Номер_строки_перезаписи = 1 To Счетчик_интеграции
                Файл_для_перезаписи.WriteLine(Строки_плана(Номер_строки_перезаписи))
            Next
            Файл_для_перезаписи.Close()

            PLN = Новый_PLN

            PLN_без_пути = IO.Path.GetFileNameWithoutExtension(PLN)

            Label_PLN.Text = PLN_без_пути

            Создаем_Html()      'перезаписываем htm файл для удаления первых двух точек и строки на первое ППМ


        ElseIf Ответ_на_вопросы = Windows.Forms.DialogResult.No Then
            'Оставляем как есть.
        ElseIf Ответ_на_вопросы = Windows.Forms.DialogResult.Cancel Then
            ' Same as in Смена_эшелона: Cancel restores the plan path from record 6.
            FileOpen(1, файл_конфига, OpenMode.Random)
            FileGet(1, PLN, 6)      'путь к плану
            FileClose(1)
            PLN_без_пути = IO.Path.GetFileNameWithoutExtension(PLN)
            Label_PLN.Text = PLN_без_пути
            Создаем_Html()
        End If

    End Sub


    'Преобразователь из градусы, минуты, секундный формат в десятичную дробь
    Public Function град_мин_сек_в_дес_дробь(ByVal градусы As String) As Double
        ' Input is a hemisphere letter, degrees, a ° or * sign, minutes with ', then seconds with
        ' ". Example: N55°45'21" gives 55 + 45/60 + 21/3600 = 55.755833. Without the degree sign
        ' or the apostrophe the indexing below throws.
        Dim Массив_градусы As String()
        Dim Массив_минуты As String()
        Dim Массив_секунды As String()
        Dim Разделитель_в_некоторых_строках_ As String = "°"
        Dim Отрицательное_значение As Boolean
        Dim Возвращаемое_значение As Double

        ' InStr returns 0 when the sign is absent, and 0 compares equal to False.
        If InStr(градусы, "°") = False Then 'Если вместо "°" используется "*", разделяем по "*"
            Разделитель_в_некоторых_строках_ = "*"
        End If

        Массив_градусы = градусы.Split(Разделитель_в_некоторых_строках_.ToCharArray)
        Массив_минуты = Массив_градусы(1).Split("'".ToCharArray)
        Массив_секунды = Массив_минуты(1).Split(Chr(34))

        If Массив_градусы(0).StartsWith("W") Or Массив_градусы(0).StartsWith("S") Then      'Определяем отрицательное значение
            Отрицательное_значение = True
        End If

        Массив_градусы(0) = Массив_градусы(0).Remove(0, 1)             'Убираем в градусах первый символ
        Массив_секунды(0) = Массив_секунды(0).Replace(",", ".")        'Разделителем секунд и долей секунд является "." (точка): Val читает доли только после точки


        Возвращаемое_значение = CDec(Val(Массив_градусы(0))) + (CDec(Val(Массив_минуты(0))) / 60) + (CDec(Val(Массив_секунды(0))) / 3600)

        If Отрицательное_значение = True Then
            Возвращаемое_значение = -Возвращаемое_значение
        End If

        Return Возвращаемое_значение

    End Function

    'Преобразователь из десятичной дроби в i21 формат (целое число * минуты)
    Public Function Дес_дробь_в_i21(ByVal градусы_десят_дробь As Double) As String
        Dim Возвращаемое_значение As String
        Dim Градусы As Integer
        Dim Доли_градуса As Double
        Dim Доли_в_целом_числе As String = ""

        Градусы = Truncate(градусы_десят_дробь)    'убираем доли после запятой после преобразования в целое число


        ' Fractions under 0.00001 of a degree count as whole degrees. Example: 55.7558 gives 55
        ' and 0.7558 × 60 = 45.348, formatted "45.3", for "55*45.3". For negative input the sign
        ' stays on the degrees only: −37.5 gives "-37*30.0". The comma swap makes the separator a
        ' point under any culture.
        If Abs(градусы_десят_дробь) - Abs(Градусы) = 0 Or Abs(градусы_десят_дробь) - Abs(Градусы) < 0.00001 Then
            Доли_градуса = 0
        Else
            Доли_градуса = (градусы_десят_дробь - Градусы) * 60
        End If

        Доли_в_целом_числе = Format(Abs(Доли_градуса), "00.0")       'делаем число типа 06,3 (один знак после запятой)

        Возвращаемое_значение = Градусы & "*" & Доли_в_целом_числе

        Возвращаемое_значение = Возвращаемое_значение.Replace(",", ".")


        Return Возвращаемое_значение


    End Function

    'Преобразователь из десятичной дроби в i21 формат (целое число * минуты) по широте
    'Дополнительно добавляются буквенные обозначения координаты
    Public Function Дес_дробь_широта_в_i21(ByVal градусы_десят_дробь As Double) As String
        Dim Возвращаемое_значение As String = ""
        Dim Целое_число As Integer
        Dim Доли_градуса As Double
        Dim Возвращаемое_значение_без_минусов As String
        Dim Восполнение_в_Целом_виде As String = ""
        Dim Доли_в_Целом_виде As String = ""

        Целое_число = Truncate(градусы_десят_дробь)    'убираем доли после запятой после преобразования в целое число

        ' The split matches Дес_дробь_в_i21, but the sign moves into the S/N letter and every
        ' minus is stripped from the result. Example: −33.8688 gives S, "33" and 52.128 formatted
        ' as "52.1". Unlike Дес_дробь_в_i21, the decimal separator is left as the current culture
        ' gives it.
        If Abs(градусы_десят_дробь) - Abs(Целое_число) = 0 Or Abs(градусы_десят_дробь) - Abs(Целое_число) < 0.00001 Then
            Доли_градуса = 0
        Else
            Доли_градуса = (градусы_десят_дробь - Целое_число) * 60
        End If

        Восполнение_в_Целом_виде = Format(Целое_число, "00")                'делаем число типа 02 (число всегда из 2-х цифр)

        Доли_в_Целом_виде = Format(Доли_градуса, "00.0")       'делаем число типа 06,3 (один знак после запятой)

        If градусы_десят_дробь < 0 Then
            Возвращаемое_значение = "<font color = orange><b>S </b></font>"
        Else
            Возвращаемое_значение = "<font color = green><b>N </b></font>"
        End If

        Возвращаемое_значение_без_минусов = Возвращаемое_значение & Восполнение_в_Целом_виде & "*" & Доли_в_Целом_виде

        Возвращаемое_значение_без_минусов = Возвращаемое_значение_без_минусов.Replace("-", "")

        Return Возвращаемое_значение_без_минусов

    End Function

    'Преобразователь из десятичной дроби в i21 формат (целое число * минуты) по долготе
    'Дополнительно добавляются буквенные обозначения координаты
    Public Function Дес_дробь_долгота_в_i21(ByVal градусы_десят_дробь As Double) As String
        Dim Возвращаемое_значение As String = ""
        Dim Целое_число As Integer
        Dim Доли_градуса As Double
        Dim Возвращаемое_значение_без_минусов As String
        Dim Восполнение_в_Целом_виде As String = ""
        Dim Доли_в_Целом_виде As String = ""

        Целое_число = Truncate(градусы_десят_дробь)    'убираем доли после запятой после преобразования в целое число

        ' This works like the latitude version, with three-digit degrees and W/E; e.g. 12.5 gives
        ' "012*30.0" after the green E.
        If Abs(градусы_десят_дробь) - Abs(Целое_число) = 0 Or Abs(градусы_десят_дробь) - Abs(Целое_число) < 0.00001 Then
            Доли_градуса = 0
        Else
            Доли_градуса = (градусы_десят_дробь - Целое_число) * 60
        End If

        Восполнение_в_Целом_виде = Format(Целое_число, "000")                'делаем число типа 012 (число всегда из 3-х цифр)

        Доли_в_Целом_виде = Format(Доли_градуса, "00.0")       'делаем число типа 06,3 (один знак после запятой)

        If градусы_десят_дробь < 0 Then
            Возвращаемое_значение = "<font color = orange><b>W </b></font>"
        Else
            Возвращаемое_значение = "<font color = green><b>E </b></font>"
        End If

        Возвращаемое_значение_без_минусов = Возвращаемое_значение & Восполнение_в_Целом_виде & "*" & Доли_в_Целом_виде

        Возвращаемое_значение_без_минусов = Возвращаемое_значение_без_минусов.Replace("-", "")

        Return Возвращаемое_значение_без_минусов

    End Function

    ''' <summary>
    ''' One element per line with a bare tag is expected; a tag with attributes is not stripped.
    ''' Trim removes only spaces, so tabs are removed separately, including any tab inside the
    ''' value. Example: a tab-indented "&lt;DeparturePosition&gt;GATE 12&lt;/DeparturePosition&gt;"
    ''' gives "GATE 12".
    ''' </summary>
    Public Function xml_значение(ByVal строка As String, ByVal тэг As String) As String
        строка = строка.Replace("<" & тэг & ">", "")
        строка = Trim(строка.Replace("</" & тэг & ">", ""))
        строка = строка.Replace(Chr(9), "")
        Return строка
    End Function   'Процедура выборки значения одного xml тэга

    ' Процедура, подсчитывающая расстояние между двумя точками на земной поверхности
    'по паре значений широты и долготы
    'по формуле ортодромии

    'Это превращение градусов в радианы:
    Public Function градусы_в_радианы(ByVal градусы As Double) As Double
        Return градусы * PI / 180
    End Function

    'Это превращение радиан в градусы:
    Public Function радианы_в_градусы(ByVal радианы As Double) As Double
        Return радианы * 180 / PI
    End Function

    ''' <summary>
    ''' This is the haversine great-circle distance on a sphere of radius 6371 km, with inputs in
    ''' the format read by град_мин_сек_в_дес_дробь. The kilometres are rounded to Integer on
    ''' return. Example: two points one degree apart on a meridian give 6371 × 0.017453 = 111.19,
    ''' returned as 111.
    ''' </summary>
    Public Function Дистанция(ByVal широта1 As String, ByVal долгота1 As String, _
    ByVal широта2 As String, ByVal долгота2 As String) As Integer

        'Радиус земного шара = 6371000 м:
        Const R As Double = 6371000

        'Вычисляем:
        Dim a As Double
        Dim c As Double
        Dim d As Double
        Dim dlat As Double
        Dim dlon As Double

        'перевод в радианы
        Dim φ1 As Double = градусы_в_радианы(град_мин_сек_в_дес_дробь(широта1))
        Dim φ2 As Double = градусы_в_радианы(град_мин_сек_в_дес_дробь(широта2))
        dlat = градусы_в_радианы(град_мин_сек_в_дес_дробь(широта2) - град_мин_сек_в_дес_дробь(широта1))          'разность широт в радианах
        dlon = градусы_в_радианы(град_мин_сек_в_дес_дробь(долгота2) - град_мин_сек_в_дес_дробь(долгота1))          'разность долгот в радианах

        a = Sin(dlat / 2) * Sin(dlat / 2) + Cos(φ1) * Cos(φ2) * Sin(dlon / 2) * Sin(dlon / 2)
        ' Atan2 of √a and √(1−a) keeps c within 0 to π.
        c = 2 * Atan2(Sqrt(a), Sqrt(1 - a))
        d = (R * c) / 1000    'в км

        Return d

    End Function

    ''' <summary>
    ''' Начальный курс по ортодромии от точки 1 к точке 2 в целых градусах 0-359, координаты в том же виде, что у Дистанция.
    ''' </summary>
    Public Function Курс_на_точку(ByVal широта1 As String, ByVal долгота1 As String, _
    ByVal широта2 As String, ByVal долгота2 As String) As Integer
        Dim φ1 As Double = градусы_в_радианы(град_мин_сек_в_дес_дробь(широта1))
        Dim φ2 As Double = градусы_в_радианы(град_мин_сек_в_дес_дробь(широта2))
        Dim dlon As Double = градусы_в_радианы(град_мин_сек_в_дес_дробь(долгота2) - град_мин_сек_в_дес_дробь(долгота1))
        Dim курс As Double = радианы_в_градусы(Atan2(Sin(dlon) * Cos(φ2), Cos(φ1) * Sin(φ2) - Sin(φ1) * Cos(φ2) * Cos(dlon)))

        Return CInt(курс + 360) Mod 360
    End Function

    'Дистанция (км) для координат в десятичных градусах, записанных строкой с точкой или запятой
    Public Function Дистанция2(ByVal широта1 As String, ByVal долгота1 As String, _
    ByVal широта2 As String, ByVal долгота2 As String) As Integer
        Dim φ1 As Double = градусы_в_радианы(Val(широта1.Replace(",", ".")))
        Dim φ2 As Double = градусы_в_радианы(Val(широта2.Replace(",", ".")))
        Dim dlon As Double = градусы_в_радианы(Val(долгота2.Replace(",", ".")) - Val(долгота1.Replace(",", ".")))
        Dim a As Double = Sin((φ2 - φ1) / 2) * Sin((φ2 - φ1) / 2) + Cos(φ1) * Cos(φ2) * Sin(dlon / 2) * Sin(dlon / 2)

        Return 6371 * 2 * Atan2(Sqrt(a), Sqrt(1 - a))
    End Function

    'Широта точки, удаленной на дистанция (км) по ортодромии с начальным курсом курс (градусы)
    Public Function широта2(ByVal широта1 As Double, ByVal курс As Double, ByVal дистанция As Double) As Double
        Dim δ As Double = дистанция / 6371
        Dim φ1 As Double = градусы_в_радианы(широта1)

        Return радианы_в_градусы(Asin(Sin(φ1) * Cos(δ) + Cos(φ1) * Sin(δ) * Cos(градусы_в_радианы(курс))))
    End Function

    'Долгота той же точки (широта2 - результат широта2)
    Public Function долгота2(ByVal долгота1 As Double, ByVal широта1 As Double, ByVal широта2 As Double, ByVal курс As Double, ByVal дистанция As Double) As Double
        Dim δ As Double = дистанция / 6371
        Dim φ1 As Double = градусы_в_радианы(широта1)
        Dim φ2 As Double = градусы_в_радианы(широта2)

        Return долгота1 + радианы_в_градусы(Atan2(Sin(градусы_в_радианы(курс)) * Sin(δ) * Cos(φ1), Cos(δ) - Sin(φ1) * Sin(φ2)))
    End Function

    'Разность долгот в масштабе широты (косинус средней широты), чтобы схема не искажалась вдали от экватора
    Public Function Поправка_на_широту(ByVal разность_долгот As Double, ByVal широта1 As Double, ByVal широта2 As Double) As Double
        Return разность_долгот * Cos(градусы_в_радианы((широта1 + широта2) / 2))
    End Function

End Class
