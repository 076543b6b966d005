' Builds the approach pattern for one runway and writes it out. It places a turn point 30 km out
' on the reciprocal of the runway heading, and up to two more turn points (30 km sideways, then 62
' km along the runway heading) when the inbound route meets the runway at a wide angle. It also
' places a first turn 67 km from the last route waypoint, a top-of-descent point, and two marker
' points 4 km and 1 km from the threshold. All of these go into shared arrays indexed by the
' runway's ordinal. It then appends a section to the HTML checklist with beacon frequencies, a
' point table with target altitudes and a fixed descent-profile table, and appends ppm_ lines to
' I21_PPM.CFG unless the approach number is 20. The shared flags Третий_нужен, Второй_нужен and
' Расстояние_больше decide which points and rows appear, and they are cleared at the end.
Option Strict On
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ordinal is copied into the shared порядковый_номер_полосы and used as the index of every
    ''' per-runway array. The route arrays must hold at least the last two waypoints (wp-1 and
    ''' wp-2), and wp-3 as well when the top of descent falls before wp-2. Порядковый_номер_ППМ must
    ''' already hold the next point number, because the numbering here continues from it.
    ''' </summary>
    Public Sub Построение_подхода(ByVal порядковый_ном_полосы As Integer, ByVal номер_подхода_извне As Integer)
        порядковый_номер_полосы = порядковый_ном_полосы
        '
        Dim SW As System.IO.StreamWriter
        '
        Dim objWriter As System.IO.StreamWriter
        '
        Dim encoding As System.Text.Encoding
        ' Reused for several headings in turn: the reciprocal of the runway heading, a
        ' perpendicular, the runway heading, and bearings along the route. Each use reassigns it
        ' before it is read.
        Dim курс As Integer
        Dim номер_подхода_строка As String
        ' Stays 0 unless the top of descent lands on the leg before wp-2.
        Dim дистанция_TOD As Integer
        ' The angle whose cosine is 30/67, the ratio of the 30 km side leg to the 67 km first-turn
        ' distance. It works out to about 63, and the turn checks below use it as their threshold.
        Dim угол_1_5 As Integer = CInt(радианы_в_градусы(Math.Acos(30 / 67)))
        Dim дистанция As Integer
        ' Descent distance in km at 197 ft of altitude lost per km, plus 2. For example,
        ' CruisingAlt 35000 gives 35000/197 + 2 = 179.7, which rounds to 180 km.
        Dim дистанция_снижения As Integer = CInt(CruisingAlt / 197 + 2)
        '
        дистанция_TOD = 0
        '
        '
        курс = CInt(CDbl(курс_полосы(порядковый_номер_полосы)) - 180) 'обратное. противоположное.
        ' Keeps the reciprocal heading in 0..359. For example, runway heading 90 gives -90, which
        ' becomes 270.
        If курс < 0 Then курс = курс + 360
        '
        Dim дистанция_до_1th As Integer
        Dim строка1 As String
        Dim угол_430 As Integer
        '
        '
        широта_4th(порядковый_номер_полосы) = CDec(широта2(Широта_торца_полосы(порядковый_номер_полосы), курс, 30)) 'точка 4 поворот, удаление 30 км от торца
        долгота_4th(порядковый_номер_полосы) = CDec(долгота2(Долгота_торца_полосы(порядковый_номер_полосы), Широта_торца_полосы(порядковый_номер_полосы), широта_4th(порядковый_номер_полосы), курс, 30))
        '
        ' Проверяем ставить ли точку 3, определяем условие, чтобы в случае =или< угла разворота оставалась бы прямая.
        '
        угол_430 = CInt(CDbl(курс_полосы(порядковый_номер_полосы)) - Курс_на_точку(Waypoint_широта(wp - 2), Waypoint_долгота(wp - 2), Waypoint_широта(wp - 1), Waypoint_долгота(wp - 1)))
        ' Folds a negative difference into 0..360. For example, heading 90 with a leg bearing of
        ' 270 gives -180, which becomes 180 and means arriving head-on.
        If угол_430 < 0 Then угол_430 = угол_430 + 360
        '
        '2)    Если последняя точка ВПП это Т2-3, то первая точка — это Т2-3. Между ними меньше угла ROZA. И Т3-4 определяется относительно курса ВПП перпендикулярно, вправо или влево от Т4-3 перпендикулярно.
        '
        If угол_430 > угол_1_5 And угол_430 <= 180 Then
            '
            Третий_нужен = True
            курс = CInt(CDbl(курс_полосы(порядковый_номер_полосы)) + 90) 'перпедикуляр вправо. от т4-3
            If курс < 0 Then курс = курс + 360
            широта_3th(порядковый_номер_полосы) = CDec(широта2(широта_4th(порядковый_номер_полосы), курс, 30)) 'точка 3 поворот, удаление 30 км от 4-ая
            долгота_3th(порядковый_номер_полосы) = CDec(долгота2(долгота_4th(порядковый_номер_полосы), широта_4th(порядковый_номер_полосы), широта_3th(порядковый_номер_полосы), курс, 30))
            '
        ElseIf угол_430 > 180 And угол_430 <= 360 - угол_1_5 Then 'если последняя точка ВПП это Т2-3, то первая точка — это Т2-3. Между ними меньше угла ROZA. И Т3-4 определяется относительно курса ВПП перпендикулярно, вправо или влево
            '
            Третий_нужен = True
            курс = CInt(CDbl(курс_полосы(порядковый_номер_полосы)) - 90) 'перпедикуляр влево от т4-3
            If курс < 0 Then курс = курс + 360
            широта_3th(порядковый_номер_полосы) = CDec(широта2(широта_4th(порядковый_номер_полосы), курс, 30)) 'точка 3 поворот, удаление 30 км от 4-ая
            долгота_3th(порядковый_номер_полосы) = CDec(долгота2(долгота_4th(порядковый_номер_полосы), широта_4th(порядковый_номер_полосы), широта_3th(порядковый_номер_полосы), курс, 30))
            '
        End If
        '
        '
        '
        ' Проверяем ставить ли точку 2, определяем условие, чтобы в случае =или< угла разворота оставалась бы прямая.
        If (угол_430 > угол_1_5 + 90) And (угол_430 <= 270 - угол_1_5) Then '1)	Если последняя точка ВПП между ROZA и Т2-3 на 180 угловых градусов, то они разделяют первую точку — между ними сохраняется угол разворота — больше/меньше угла ROZA - и состоит из 2-х прямых. Первая прямая определяется Т3-4, она меньше, и вторая - длинная — от первой до последней точки ВПП.
            '
            Второй_нужен = True
            курс = CInt(курс_полосы(порядковый_номер_полосы))
            широта_2th(порядковый_номер_полосы) = CDec(широта2(широта_3th(порядковый_номер_полосы), курс, 62)) 'точка 2 поворот, удаление 62 км от 3-ая
            долгота_2th(порядковый_номер_полосы) = CDec(долгота2(долгота_3th(порядковый_номер_полосы), широта_3th(порядковый_номер_полосы), широта_2th(порядковый_номер_полосы), курс, 62))
            '
        End If

        '
        курс = Курс_на_точку(Waypoint_широта(wp - 1), Waypoint_долгота(wp - 1), Waypoint_широта(wp - 2), Waypoint_долгота(wp - 2))
        широта_1th(порядковый_номер_полосы) = CDec(широта2(град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1)), курс, 67)) 'точка 1 поворот, удаление 67 км
        долгота_1th(порядковый_номер_полосы) = CDec(долгота2(град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1)), град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1)), широта_1th(порядковый_номер_полосы), курс, 67))
        '
        '''''TOD
        '
        дистанция_до_1th = 0
        '
        'Определяем расстояние до 1-го поворота для дифференциации формирования точек маршрута.
        If Второй_нужен And Третий_нужен Then дистанция_до_1th = дистанция_снижения - 30 - 30 - 62 - Дистанция2(CStr(широта_2th(порядковый_номер_полосы)), CStr(долгота_2th(порядковый_номер_полосы)), CStr(широта_1th(порядковый_номер_полосы)), CStr(долгота_1th(порядковый_номер_полосы)))
        If Not Второй_нужен And Третий_нужен Then дистанция_до_1th = дистанция_снижения - 30 - 30 - Дистанция2(CStr(широта_3th(порядковый_номер_полосы)), CStr(долгота_3th(порядковый_номер_полосы)), CStr(широта_1th(порядковый_номер_полосы)), CStr(долгота_1th(порядковый_номер_полосы)))
        ' For example, with a 180 km descent and 60 km from point 4 to point 1: 180 - 30 - 60 = 90
        ' km before point 1.
        If Not Второй_нужен And Not Третий_нужен Then дистанция_до_1th = дистанция_снижения - 30 - Дистанция2(CStr(широта_4th(порядковый_номер_полосы)), CStr(долгота_4th(порядковый_номер_полосы)), CStr(широта_1th(порядковый_номер_полосы)), CStr(долгота_1th(порядковый_номер_полосы)))
        '
        '
        дистанция = Дистанция2(CStr(град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 2))), CStr(град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 2))), CStr(широта_1th(порядковый_номер_полосы)), CStr(долгота_1th(порядковый_номер_полосы))) 'к предыдущей точке до 1-го поворота
        ' If the leg is long enough, the top of descent is put дистанция_до_1th km from point 1,
        ' still along курс, which points back toward wp-2.
        If дистанция > дистанция_до_1th Then 'формируем точки на поворот, если расстояние больше расстояния до ILS стартового номера, если меньше, то точки в начале (после ППМ уже).
            широта_TOD(порядковый_номер_полосы) = CDec(широта2(широта_1th(порядковый_номер_полосы), курс, дистанция_до_1th))
            долгота_TOD(порядковый_номер_полосы) = CDec(долгота2(долгота_1th(порядковый_номер_полосы), широта_1th(порядковый_номер_полосы), широта_TOD(порядковый_номер_полосы), курс, дистанция_до_1th))
        Else
            Расстояние_больше = True
            курс = Курс_на_точку(Waypoint_широта(wp - 2), Waypoint_долгота(wp - 2), Waypoint_широта(wp - 3), Waypoint_долгота(wp - 3))
            дистанция_TOD = дистанция_до_1th - дистанция
            широта_TOD(порядковый_номер_полосы) = CDec(широта2(град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 2)), курс, дистанция_TOD))
            долгота_TOD(порядковый_номер_полосы) = CDec(долгота2(град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 2)), град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 2)), широта_TOD(порядковый_номер_полосы), курс, дистанция_TOD))
        End If

        'создаем карту схемы захода
        создание_карты_схемы_подхода(порядковый_номер_полосы)
        '
        курс = CInt(CDbl(курс_полосы(порядковый_номер_полосы)) - 180) 'обратное. противоположное.
        If курс < 0 Then курс = курс + 360
        '
        широта_ДПРМ(порядковый_номер_полосы) = CDec(широта2(Широта_торца_полосы(порядковый_номер_полосы), курс, 4)) 'ДПРМ, удаление 4 км от торца
        долгота_ДПРМ(порядковый_номер_полосы) = CDec(долгота2(Долгота_торца_полосы(порядковый_номер_полосы), Широта_торца_полосы(порядковый_номер_полосы), широта_ДПРМ(порядковый_номер_полосы), курс, 4))

        широта_БПРМ(порядковый_номер_полосы) = CDec(широта2(Широта_торца_полосы(порядковый_номер_полосы), курс, 1)) 'БПРМ, удаление 1 км от торца
        долгота_БПРМ(порядковый_номер_полосы) = CDec(долгота2(Долгота_торца_полосы(порядковый_номер_полосы), Широта_торца_полосы(порядковый_номер_полосы), широта_БПРМ(порядковый_номер_полосы), курс, 1))
        '
        encoding = System.Text.Encoding.GetEncoding(1251)
        SW = New System.IO.StreamWriter(simroot & "SimObjects\Airplanes\Tu-154B-2\tu154b2_check.htm", True, encoding)
        objWriter = New System.IO.StreamWriter(simroot & "Gauges\i21_cfg\I21_PPM.CFG", True, encoding)
        '
        '
        If (частота_ИЛС_полосы(порядковый_номер_полосы)) = 0 Then
            SW.WriteLine("<br><br><a ID=""link" & номер_полосы(порядковый_номер_полосы) & """></a><b>Подход на полосу " & номер_полосы(порядковый_номер_полосы) & "</b> (курс: " & курс_полосы(порядковый_номер_полосы) & ", ИЛС не оборудовано)")
        Else
            SW.WriteLine("<br><br><a ID=""link" & номер_полосы(порядковый_номер_полосы) & """></a><b>Подход на полосу " & номер_полосы(порядковый_номер_полосы) & "</b> (курс: " & курс_полосы(порядковый_номер_полосы) & ", частота ИЛС: " & частота_ИЛС_полосы(порядковый_номер_полосы) & " мГц)")
        End If
        SW.WriteLine("<br><span style=""font-size:10px;"">Частота ДПРМ: ")
        строка1 = ""
        ' Lists every beacon within 1.2 of the 4 km marker point, using column 2 as its ident and
        ' column 4 as its frequency. Matches are found by distance only, not by name.
        For i As Integer = 0 To Количество_NDB - 1
            If Дистанция2(CStr(широта_ДПРМ(порядковый_номер_полосы)), CStr(долгота_ДПРМ(порядковый_номер_полосы)), NDB(i, 0), NDB(i, 1)) <= 1.2 Then 'расстояние между ДПРМ и NDB
                ' A beacon frequency already seen is listed only once. строка1 holds the seen
                ' frequencies, each followed by a space; the leading space keeps 850 apart from 1850.
                If InStr(" " & строка1, " " & NDB(i, 4) + " ") = 0 Then
                    SW.WriteLine("(<b>" & NDB(i, 2) & "</b>) " & NDB(i, 4) & " кГц.    ")
                    строка1 = строка1 & NDB(i, 4) + " "
                End If
            End If
        Next
        ' строка1 is still empty only if no beacon matched.
        If строка1 = "" Then SW.WriteLine("Нет данных.")
        SW.WriteLine("<br>Частота БПРМ: ")
        строка1 = ""

        ' The same search around the 1 km marker point. строка1 was reset first, so frequencies
        ' are not deduplicated against the first list.
        For i As Integer = 0 To Количество_NDB - 1
            If Дистанция2(CStr(широта_БПРМ(порядковый_номер_полосы)), CStr(долгота_БПРМ(порядковый_номер_полосы)), NDB(i, 0), NDB(i, 1)) <= 1.2 Then 'расстояние между БПРМ и NDB
                If InStr(" " & строка1, " " & NDB(i, 4) + " ") = 0 Then
                    SW.WriteLine("(<b>" & NDB(i, 2) & "</b>) " & NDB(i, 4) & " кГц.    ")
                    строка1 = строка1 & NDB(i, 4) + " "
                End If
            End If
        Next
        If строка1 = "" Then SW.WriteLine("Нет данных.")

        SW.WriteLine("</span>")
        ' The image is named by the runway ordinal, not by the runway number.
        SW.WriteLine("<br><br> <img src=""" & "" & Appfolder & "\" & порядковый_номер_полосы & ".png" & """> <br>")

        SW.WriteLine("<table border=""1"" cellpadding=""3"" cellspacing=""0"" width=""100%"" >")
        SW.WriteLine("<tr style=""background-color:#fdfecd;"">")
        SW.WriteLine("<td><strong>ППМ</strong></td>")
        SW.WriteLine("<td><strong>Название</strong></td>")
        SW.WriteLine("<td><strong>Широта</strong></td>")
        SW.WriteLine("<td><strong>Долгота</strong></td>")
        SW.WriteLine("<td><strong>Высота на точке, ft</strong></td>")
        SW.WriteLine("</tr>")
        '
        номер_подхода_строка = ""
        ' Approach number 20 marks the last approach. It gets no number prefix on its labels and
        ' writes nothing to the CFG file.
        If номер_подхода_извне = 20 Then
            номер_подхода_строка = ""
        Else
            номер_подхода_строка = CStr(номер_подхода_извне)
        End If
        '
        'для последнего захода.
        '
        Стартовый_Порядковый_номер_ППМ = Порядковый_номер_ППМ - 1
        If Расстояние_больше Then Стартовый_Порядковый_номер_ППМ = Порядковый_номер_ППМ - 2
        '
        If Расстояние_больше Then 'если расстояние до 1-го поворота больше, чем кол-во точек после последнего захода.
            SW.WriteLine("<tr>")
            ' Red numbering flags the extra rows used when the top of descent lies before wp-2.
            SW.WriteLine("<td><b><font color = orange>" & номер_подхода_строка & "</font><font color=red>" & Стартовый_Порядковый_номер_ППМ & "</font></b></td>") 'номер здесь латинский,а в строке1 - кириллица
            SW.WriteLine("<td>" & "TOD" & "</td>") '
            SW.WriteLine("<td>" & Дес_дробь_широта_в_i21(широта_TOD(порядковый_номер_полосы)) & "</td>")
            SW.WriteLine("<td>" & Дес_дробь_долгота_в_i21(долгота_TOD(порядковый_номер_полосы)) & "</td>")
            SW.WriteLine("<td>" & CruisingAlt & "</td>")
            SW.WriteLine("</tr>")
            '
            If номер_подхода_извне <> 20 Then
                ' Each CFG entry is ppm_, then the approach number, then the point number, then
                ' lat,lon. For example, approach 3, point 7 gives ppm_37=lat,lon.
                objWriter.WriteLine("ppm_" & номер_подхода_строка & Стартовый_Порядковый_номер_ППМ & "=" & Дес_дробь_в_i21(широта_TOD(порядковый_номер_полосы)) & "," & Дес_дробь_в_i21(долгота_TOD(порядковый_номер_полосы))) 'помещаем точки для самолета
            End If
            Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
            ' Point numbers run 1..9: after 9 the counter goes to 1, not 10.
            If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
            '
            SW.WriteLine("<tr>")
            SW.WriteLine("<td><b><font color = orange>" & номер_подхода_строка & "</font><font color=red>" & Стартовый_Порядковый_номер_ППМ & "</font></b></td>") 'номер здесь латинский,а в строке1 - кириллица
            SW.WriteLine("<td>" & Waypoint(wp - 2) & "</td>")
            SW.WriteLine("<td>" & Дес_дробь_широта_в_i21(град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 2))) & "</td>")
            SW.WriteLine("<td>" & Дес_дробь_долгота_в_i21(град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 2))) & "</td>")
            ' The target altitude at wp-2 is the cruise altitude minus 197 ft per km flown since
            ' the top of descent. For example, 35000 - 40*197 = 27120.
            SW.WriteLine("<td>" & (CruisingAlt - (дистанция_TOD * 197)) & "</td>")
            SW.WriteLine("</tr>")
            If номер_подхода_извне <> 20 Then
                objWriter.WriteLine("ppm_" & номер_подхода_строка & Стартовый_Порядковый_номер_ППМ & "=" & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 2))) & "," & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 2)))) 'помещаем точки для самолета
            End If
            Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
            If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
            '
        Else
            '
            SW.WriteLine("<tr>")
            ' The top of descent falls on the final route leg, so numbering starts at
            ' Порядковый_номер_ППМ - 1.
            SW.WriteLine("<td><b><font color = orange>" & номер_подхода_строка & "</font>" & Стартовый_Порядковый_номер_ППМ & "</b></td>") 'номер здесь латинский,а в строке1 - кириллица
            SW.WriteLine("<td>" & "TOD" & "</td>") '
            SW.WriteLine("<td>" & Дес_дробь_широта_в_i21(широта_TOD(порядковый_номер_полосы)) & "</td>")
            SW.WriteLine("<td>" & Дес_дробь_долгота_в_i21(долгота_TOD(порядковый_номер_полосы)) & "</td>")
            SW.WriteLine("<td>" & CruisingAlt & "</td>")
            SW.WriteLine("</tr>")
            '
            If номер_подхода_извне <> 20 Then
                objWriter.WriteLine("ppm_" & номер_подхода_строка & Стартовый_Порядковый_номер_ППМ & "=" & Дес_дробь_в_i21(широта_TOD(порядковый_номер_полосы)) & "," & Дес_дробь_в_i21(долгота_TOD(порядковый_номер_полосы))) 'помещаем точки для самолета
            End If
            Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
            If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
            '
            '
        End If
        '
        SW.WriteLine("<tr>")
        SW.WriteLine("<td><b><font color = orange>" & номер_подхода_строка & "</font>" & Стартовый_Порядковый_номер_ППМ & "</b></td>") 'номер здесь латинский,а в строке1 - кириллица
        SW.WriteLine("<td>" & "1-й поворот" & "</td>") '
        SW.WriteLine("<td>" & Дес_дробь_широта_в_i21(широта_1th(порядковый_номер_полосы)) & "</td>")
        SW.WriteLine("<td>" & Дес_дробь_долгота_в_i21(долгота_1th(порядковый_номер_полосы)) & "</td>")
        ' Point 1 is дистанция_до_1th km after the top of descent on both branches. For example,
        ' 35000 - 90*197 = 17270 ft.
        SW.WriteLine("<td>" & (CruisingAlt - (дистанция_до_1th * 197)) & "</td>")
        SW.WriteLine("</tr>")
        '
        If номер_подхода_извне <> 20 Then
            objWriter.WriteLine("ppm_" & номер_подхода_строка & Стартовый_Порядковый_номер_ППМ & "=" & Дес_дробь_в_i21(широта_1th(порядковый_номер_полосы)) & "," & Дес_дробь_в_i21(долгота_1th(порядковый_номер_полосы))) 'помещаем точки для самолета
        End If
        Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
        If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
        '
        If Второй_нужен Then '20 - это последний заход.
            SW.WriteLine("<tr>")
            SW.WriteLine("<td><b><font color = orange>" & номер_подхода_строка & "</font>" & Стартовый_Порядковый_номер_ППМ & "</b></td>") 'номер здесь латинский,а в строке1 - кириллица
            SW.WriteLine("<td>" & "2-й поворот" & "</td>") '
            SW.WriteLine("<td>" & Дес_дробь_широта_в_i21(широта_2th(порядковый_номер_полосы)) & "</td>")
            SW.WriteLine("<td>" & Дес_дробь_долгота_в_i21(долгота_2th(порядковый_номер_полосы)) & "</td>")
            ' 24034 = 122*197, the descent over the 30 + 30 + 62 km of legs from point 2 to the
            ' threshold.
            SW.WriteLine("<td>" & "24034" & "</td>")
            SW.WriteLine("</tr>")
            '
            If номер_подхода_извне <> 20 Then
                objWriter.WriteLine("ppm_" & номер_подхода_строка & Стартовый_Порядковый_номер_ППМ & "=" & Дес_дробь_в_i21(широта_2th(порядковый_номер_полосы)) & "," & Дес_дробь_в_i21(долгота_2th(порядковый_номер_полосы))) 'помещаем точки для самолета
            End If
            Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
            If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
            '
        End If
        '
        If Третий_нужен Then
            SW.WriteLine("<tr>")
            SW.WriteLine("<td><b><font color = orange>" & номер_подхода_строка & "</font>" & Стартовый_Порядковый_номер_ППМ & "</b></td>") 'номер здесь латинский,а в строке1 - кириллица
            SW.WriteLine("<td>" & "3-й поворот" & "</td>") '
            SW.WriteLine("<td>" & Дес_дробь_широта_в_i21(широта_3th(порядковый_номер_полосы)) & "</td>")
            SW.WriteLine("<td>" & Дес_дробь_долгота_в_i21(долгота_3th(порядковый_номер_полосы)) & "</td>")
            ' 11820 = 60*197, for the 30 + 30 km from point 3 to the threshold.
            SW.WriteLine("<td>" & "11820" & "</td>")
            SW.WriteLine("</tr>")
            '
            If номер_подхода_извне <> 20 Then
                objWriter.WriteLine("ppm_" & номер_подхода_строка & Стартовый_Порядковый_номер_ППМ & "=" & Дес_дробь_в_i21(широта_3th(порядковый_номер_полосы)) & "," & Дес_дробь_в_i21(долгота_3th(порядковый_номер_полосы))) 'помещаем точки для самолета
            End If
            Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
            If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
            '
        End If
        '
        SW.WriteLine("<tr>")
        SW.WriteLine("<td><b><font color = orange>" & номер_подхода_строка & "</font>" & Стартовый_Порядковый_номер_ППМ & "</b></td>") 'номер здесь латинский,а в строке1 - кириллица
        SW.WriteLine("<td>" & "4-й поворот" & "</td>") '
        SW.WriteLine("<td>" & Дес_дробь_широта_в_i21(широта_4th(порядковый_номер_полосы)) & "</td>")
        SW.WriteLine("<td>" & Дес_дробь_долгота_в_i21(долгота_4th(порядковый_номер_полосы)) & "</td>")
        ' 5910 = 30*197, for the 30 km from point 4 to the threshold.
        SW.WriteLine("<td>" & "5910" & "</td>")
        SW.WriteLine("</tr>")
        '
        If номер_подхода_извне <> 20 Then
            objWriter.WriteLine("ppm_" & номер_подхода_строка & Стартовый_Порядковый_номер_ППМ & "=" & Дес_дробь_в_i21(широта_4th(порядковый_номер_полосы)) & "," & Дес_дробь_в_i21(долгота_4th(порядковый_номер_полосы))) 'помещаем точки для самолета
        End If
        Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
        If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
        '
        SW.WriteLine("<tr>")
        ' The final row is the last route waypoint at altitude 0. No increment follows, so the
        ' counter is not advanced past it.
        SW.WriteLine("<td><b><font color = orange>" & номер_подхода_строка & "</font>" & Стартовый_Порядковый_номер_ППМ & "</b></td>") 'номер здесь латинский,а в строке1 - кириллица
        SW.WriteLine("<td><b>" & Waypoint(wp - 1) & "</b></td>")
        SW.WriteLine("<td>" & Дес_дробь_широта_в_i21(град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1))) & "</td>")
        SW.WriteLine("<td>" & Дес_дробь_долгота_в_i21(град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1))) & "</td>")
        SW.WriteLine("<td>" & "0" & "</td>")
        SW.WriteLine("</tr>")
        '
        If номер_подхода_извне <> 20 Then
            objWriter.WriteLine("ppm_" & номер_подхода_строка & Стартовый_Порядковый_номер_ППМ & "=" & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1))) & "," & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1)))) 'помещаем точки для самолета
        End If
        '
        SW.WriteLine("</table>")
        '
        SW.WriteLine("<br><b>Профиль снижения</b>")
        ' A fixed table of ground speed paired with vertical speed. It is the same for every
        ' runway and does not depend on any input.
        SW.WriteLine("<table border=""1"" cellpadding=""1"" cellspacing=""0"" width=""100%"" >")
        SW.WriteLine("<tr style=""background-color:#fdfecd;"">")
        SW.WriteLine("<td><strong>Vпут</strong></td>")
        SW.WriteLine("<td><strong>Vверт</strong></td>")
        SW.WriteLine("<td><strong>Vпут</strong></td>")
        SW.WriteLine("<td><strong>Vверт</strong></td>")
        SW.WriteLine("<td><strong>Vпут</strong></td>")
        SW.WriteLine("<td><strong>Vверт</strong></td>")
        SW.WriteLine("<td><strong>Vпут</strong></td>")
        SW.WriteLine("<td><strong>Vверт</strong></td>")
        SW.WriteLine("<td><strong>Vпут</strong></td>")
        SW.WriteLine("<td><strong>Vверт</strong></td>")
        SW.WriteLine("</tr>")
        SW.WriteLine("<tr>")
        SW.WriteLine("<td>" & "870" & "</td>")
        SW.WriteLine("<td><b>" & "14" & "</b></td>")
        SW.WriteLine("<td>" & "750" & "</td>")
        SW.WriteLine("<td><b>" & "12" & "</b></td>")
        SW.WriteLine("<td>" & "650" & "</td>")
        SW.WriteLine("<td><b>" & "10" & "</b></td>")
        SW.WriteLine("<td>" & "500" & "</td>")
        SW.WriteLine("<td><b>" & "8" & "</b></td>")
        SW.WriteLine("<td>" & "400" & "</td>")
        SW.WriteLine("<td><b>" & "6" & "</b></td>")
        SW.WriteLine("</tr>")
        SW.WriteLine("<tr>")
        SW.WriteLine("<td>" & "800" & "</td>")
        SW.WriteLine("<td><b>" & "13" & "</b></td>")
        SW.WriteLine("<td>" & "700" & "</td>")
        SW.WriteLine("<td><b>" & "11" & "</b></td>")
        SW.WriteLine("<td>" & "600" & "</td>")
        SW.WriteLine("<td><b>" & "9" & "</b></td>")
        SW.WriteLine("<td>" & "450" & "</td>")
        SW.WriteLine("<td><b>" & "7" & "</b></td>")
        SW.WriteLine("<td>" & "260" & "</td>")
        SW.WriteLine("<td><b>" & "4" & "</b></td>")
        SW.WriteLine("</tr>")
        SW.WriteLine("</table>")
        '
        objWriter.Close()
        ' Both writers are closed before the flags are cleared. The flags are shared and only ever
        ' set to True in this method, so clearing them keeps the next runway's call from
        ' inheriting them.
        SW.Close()
        'обнуление предыдущих переменных
        Третий_нужен = False
        Второй_нужен = False
        Расстояние_больше = False
        '
    End Sub
End Class
