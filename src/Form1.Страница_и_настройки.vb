' Builds the flight-check HTML page and the I-21 waypoint file I21_PPM.CFG from the loaded flight
' plan, and handles the buttons that change and save paths and settings. Создаем_Html drives the
' work: it resets shared counters, reads the plan and navigation data through other Form1 methods,
' then writes the page and the CFG side by side in one loop over the waypoints. It then uses leg
' distances, waypoint count and cruise level to decide whether approaches are built for the
' destination runways. The path buttons only change form fields and enable saving;
' обновление_файла_конфига stores those fields as fixed numbered records.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Общие процедуры"


    ''' <summary>
    ''' Lowercases a name but keeps the original first character and capitalizes the letter after
    ''' the first "/", the first space and the first "-". For example "SHEREMETYEVO-MOSCOW" becomes
    ''' "sheremetyevo-moscow", then "sheremetyevo-Moscow", and the first letter is swapped back to
    ''' give "Sheremetyevo-Moscow". The input must be non-empty, because GetChar reads position 1.
    ''' </summary>
    Public Function Избавляемся_от_регистра(ByVal строка As String) As String

        ' Positions are found in the original string but letters are read from this lowercased
        ' copy; both strings have the same length, so the positions line up.
        Dim строка1 As String = LCase(строка)
        Dim первая_буква As String = GetChar(строка, 1)
        Dim буква_после_прогиба_или_дефиса As String
        ' InStr returns 0 when the character is absent, and any non-zero position counts as True.
        If InStr(строка, "/") Then
            буква_после_прогиба_или_дефиса = GetChar(строка1, InStr(строка, "/") + 1)
            строка1 = строка1.Replace("/" & буква_после_прогиба_или_дефиса, "/" & UCase(буква_после_прогиба_или_дефиса))
        End If
        ' A space in the last position is skipped, so GetChar never reads past the end after a
        ' trailing space.
        If (InStr(строка, " ") <> 0) And (InStr(строка, " ") < Len(строка)) Then
            ' Replace changes every occurrence of this space-plus-letter pair, not only the first
            ' one.
            Dim буква_после_пробела As String = GetChar(строка1, InStr(строка, " ") + 1)
            строка1 = строка1.Replace(" " & буква_после_пробела, " " & UCase(буква_после_пробела))
        End If
        If InStr(строка, "-") Then
            буква_после_прогиба_или_дефиса = GetChar(строка1, InStr(строка, "-") + 1)
            строка1 = строка1.Replace("-" & буква_после_прогиба_или_дефиса, "-" & UCase(буква_после_прогиба_или_дефиса))
        End If
        строка1 = строка1.Remove(0, 1)
        строка1 = первая_буква & строка1
        ' The first character is the untouched original, so a lowercase first letter stays
        ' lowercase.
        Return строка1

    End Function


#End Region


#Region "Создание html страницы и i21_PPM.CFG"


    ''' <summary>
    ''' Creates the page only when the Tu-154B-2 aircraft folder exists under simroot. Without a
    ''' usable plan it writes a welcome page. Otherwise it writes the flight summary, the waypoint
    ''' table, the CFG file and the runway table, and may then build approaches.
    ''' </summary>
    Public Sub Создаем_Html()

        ' These totals are rebuilt from zero on every run. wp, the waypoint count used by the
        ' loops below, must be filled in again by the reading calls that follow.
        wp = 0
        количество_полос = 1
        Протяженность_трассы = 0

        Dim win1251 As System.Text.Encoding = System.Text.Encoding.GetEncoding(1251)
        Dim f As Boolean

        ' simroot ends with a backslash (the path button appends one), so sub-paths are joined by
        ' plain concatenation.
        If System.IO.Directory.Exists(simroot & "SimObjects\Airplanes\Tu-154B-2") Then
            ' The False argument overwrites the previous page. Code page 1251 matches the charset
            ' declared in the meta tag on the next line.
            Dim writer As New System.IO.StreamWriter(simroot & "SimObjects\Airplanes\Tu-154B-2\tu154b2_check.htm", False, win1251)
            writer.WriteLine("<meta http-equiv=""Content-Type"" content=""text/html; charset=windows-1251"">" & vbNewLine & "<style type=""text/css"" media=""all"">" & vbNewLine & "body {font: 12px Arial; color: #272723; margin-top:0;}" & vbNewLine & "table, td, tr  {border: 1px solid #a3620b; border-collapse: collapse; font: 11px Arial; color: #272723; text-align:center;}" & vbNewLine & "p  {text-align=justify;}" & vbNewLine & "</style>")
            ' File.Exists returns False for an empty path, so an unset PLN also leads to the
            ' welcome page.
            If System.IO.File.Exists(PLN) = False Or PLN = "" Then
                writer.WriteLine("<p>Здравствуйте! Вы открыли <b>полетный планшет для Ту-154б-2 FSX</b>.</p>")
                writer.WriteLine("<p>Здесь вы можете из обычного плана полета, созданного в FSX (P3D) получить навигационные таблицы для использования в курсовой инерциальной системе <b>""И-21""</b> самолета Ту-154б-2 FSX и другую информацию, необходимую в полете. Вместе с этим будет создан файл конфигурации поворотных пунктов маршрута (ППМ) для быстрой загрузки в <b>""И-21""</b>. (Подробнее смотрите в инструкции к <b>""И-21""</b>, которая идет с моделью Ту-154б-2 FSX и во вкладке <b>""Справка""</b>).</p>")
                writer.WriteLine("<p>Если план полета соответствует следующим требованиям: <ul><li>количество ППМ (включая аэропорт отправления и аэропорт назначения) меньше 9-ти, <li>эшелон полета не менее 30 000 футов, <li>расстояние от  последнего ППМ до аэропорта назначения больше 70 км (36 миль), <li>расстояние от предпоследнего ППМ до аэропорта назначения больше 180 км, </ul> то дополнительно будут расчитаны подходы и точки начала снижения (TOD) для каждой полосы аэропорта назначения.</p>")
                writer.WriteLine("<p>Нажмите кнопку <b>""План полета""</b> для того, чтобы выбрать план полета, созданный в FSX (P3D).</p>")
                writer.Close()
                ' The welcome branch closes the writer before leaving, so the page file is not
                ' left open.
                Exit Sub
            End If

            Читаем_план_полета()

            Кнопка_стоянка.Enabled = True
            Button1.Enabled = True
            Кнопка_стоянка.Text = Позиция

            Dim Высота_трансфера_в_метрах As Integer
            ' The four listed flight levels use fixed metric values. Any other level is multiplied
            ' by 0.306 and rounded into the Integer; for example, 30000 gives 9180.
            Select Case CruisingAlt
                Case 38000
                    Высота_трансфера_в_метрах = 11600
                Case 36000
                    Высота_трансфера_в_метрах = 11100
                Case 35000
                    Высота_трансфера_в_метрах = 10600
                Case 33000
                    Высота_трансфера_в_метрах = 10100
                Case Else
                    Высота_трансфера_в_метрах = CruisingAlt * 0.306
            End Select

            Читаем_ARPT_RWY()
            Создание_картинки_полосы_на_компасе()

            Порядковый_номер_ППМ = 1
            создание_карты_схемы_плана_полета()

            ' CreateDirectory does nothing if the folder already exists, so the check only saves a
            ' call.
            If System.IO.File.Exists(simroot & "Gauges\i21_cfg\I21_PPM.CFG") = False Then
                System.IO.Directory.CreateDirectory(simroot & "Gauges\i21_cfg")
            End If

            ' Each run overwrites the CFG. The [ppm] header written next must come last, because
            ' the loop appends its ppm_ entries below it.
            Dim writerCFG As New System.IO.StreamWriter(simroot & "Gauges\i21_cfg\I21_PPM.CFG", False, win1251)
            writerCFG.WriteLine("[SYS]" & vbNewLine & "i21_bank_time=5" & vbNewLine & "i21_kp=60" & vbNewLine & "i21_kd=100" & vbNewLine & vbNewLine & "[sound]" & vbNewLine & "sound_on=1" & vbNewLine & "key_lev=70" & vbNewLine & vbNewLine & "[ppm]")

            writer.WriteLine("<b>Полет:&nbsp;&nbsp;</b>" & Избавляемся_от_регистра(DepartureAP) & "(" & DepartureID & ") &nbsp;–&nbsp;&nbsp;" & Избавляемся_от_регистра(DestinationAP) & "(" & DestinationID & ")<br>")
            writer.WriteLine("<b>Эшелон: </b>" & CruisingAlt & "&nbsp;футов (<b>" & Высота_трансфера_в_метрах & "</b>&nbsp;метров)<br><br>")

            ' TOD distance for 35000 ft: 35000 × 0.002743 = 96.0 nm. The km figure divides the
            ' metric level by 60, so 10600 / 60 gives 177 after CInt.
            writer.WriteLine("Дистанция от пункта назначения до TOD ......... <b>" & CInt(CruisingAlt * 0.002743) & "&nbsp;nm</b> (" & CInt(Высота_трансфера_в_метрах / 60) & " км)<br><br>")
            writer.WriteLine("<b>V<span style=""font: 11px"">1</b> (Скорость принятия решения)</span> .............................. <b>" & V1 & "&nbsp;</b>км/ч<br>")
            writer.WriteLine("<b>V<span style=""font: 11px"">r</b> (Скорость отрыва передней ноги)</span> ........................ <b>" & Vr & "&nbsp;</b>км/ч<br>")
            writer.WriteLine("<b>V<span style=""font: 11px"">2</b> (Безопасная скорость при отказе двигателя)</span> .... <b>" & V2 & "&nbsp;</b>км/ч<br>")
            writer.WriteLine("<b>V<span style=""font: 11px"">ref</b> (Скорость захода на посадку)</span> ............................ <b>" & Vref & "&nbsp;</b>км/ч<br><br>")

            writer.WriteLine("<img src=""" & Appfolder & "\0.png""> <br>")

            writer.WriteLine("<table border=""1"" cellpadding=""5"" cellspacing=""0"" width=""100%"" >")
            writer.WriteLine("<tr style=""background-color:#fdfecd;"">")
            writer.WriteLine("<td><strong>ППМ</strong></td>")
            writer.WriteLine("<td><strong>Название</strong></td>")
            writer.WriteLine("<td><strong>Широта</strong></td>")
            writer.WriteLine("<td><strong>Долгота</strong></td>")
            writer.WriteLine("<td><strong>ПУ</strong></td>")
            writer.WriteLine("<td><strong>Дистанция, км</strong></td>")
            writer.WriteLine("</tr>")

            ' One pass writes each waypoint to both the HTML table and the CFG, so the two lists
            ' always share the same order.
            For index = 0 To wp - 1
                writer.WriteLine("<tr>")
                ' Waypoint numbers skip every multiple of ten: indices 0–8 become 01–09, 9–17
                ' become 11–19, 18–26 become 21–29, and later indices start at 31. The leading
                ' zero of the first nine is drawn in orange.
                If index < 9 Then
                    writer.WriteLine("<td><b><font color = orange>0</font>" & index + 1 & "</b></td>")
                ElseIf index > 8 And index < 18 Then
                    writer.WriteLine("<td><b>" & index + 2 & "</b></td>")
                ElseIf index > 17 And index < 27 Then
                    writer.WriteLine("<td><b>" & index + 3 & "</b></td>")
                Else
                    writer.WriteLine("<td><b>" & index + 4 & "</b></td>")
                End If

                writer.WriteLine("<td><b>" & Waypoint(index) & "</b></td>")
                writer.WriteLine("<td>" & Дес_дробь_широта_в_i21(град_мин_сек_в_дес_дробь(Waypoint_широта(index))) & "</td>")
                writer.WriteLine("<td>" & Дес_дробь_долгота_в_i21(град_мин_сек_в_дес_дробь(Waypoint_долгота(index))) & "</td>")
                ' The first point has no previous leg, so its course is "-" and its distance is 0.
                ' Every later row measures from the point before it.
                If index < 1 Then
                    writer.WriteLine("<td>-</td>")
                    writer.WriteLine("<td>0</td>")
                Else
                    ' Distance is computed twice for the same leg: once for the cell and once for
                    ' the running route total.
                    writer.WriteLine("<td>" & Курс_на_точку(Waypoint_широта(index - 1), Waypoint_долгота(index - 1), Waypoint_широта(index), Waypoint_долгота(index)) & "</td>")
                    writer.WriteLine("<td>" & Дистанция(Waypoint_широта(index - 1), Waypoint_долгота(index - 1), Waypoint_широта(index), Waypoint_долгота(index)) & "</td>")
                    Протяженность_трассы = Протяженность_трассы + Дистанция(Waypoint_широта(index - 1), Waypoint_долгота(index - 1), Waypoint_широта(index), Waypoint_долгота(index))
                End If
                writer.WriteLine("</tr>")

                ' Same numbering as the HTML column. For the first nine, Порядковый_номер_ППМ
                ' starts at 1 and rises by one per pass, so it equals index + 1. Index 9, for
                ' example, writes "ppm_11".
                If index < 9 Then
                    writerCFG.WriteLine("ppm_0" & Порядковый_номер_ППМ & "=" & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_широта(index))) & "," & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_долгота(index))))
                ElseIf index > 8 And index < 18 Then
                    writerCFG.WriteLine("ppm_" & index + 2 & "=" & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_широта(index))) & "," & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_долгота(index))))
                ElseIf index > 17 And index < 27 Then
                    writerCFG.WriteLine("ppm_" & index + 3 & "=" & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_широта(index))) & "," & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_долгота(index))))
                Else
                    writerCFG.WriteLine("ppm_" & index + 4 & "=" & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_широта(index))) & "," & Дес_дробь_в_i21(град_мин_сек_в_дес_дробь(Waypoint_долгота(index))))
                End If

                Порядковый_номер_ППМ = Порядковый_номер_ППМ + 1

            Next
            ' The CFG is complete once the waypoint loop ends, so it is closed before the runway
            ' section.
            writerCFG.Close()

            writer.WriteLine("<tr>")
            writer.WriteLine("<td colspan=5 align=right> Общая протяженность трассы: </td>")
            writer.WriteLine("<td><b>" & Протяженность_трассы & "</b></td>")
            writer.WriteLine("</tr>")

            writer.WriteLine("</table>")
            writer.WriteLine("<br><br>")

            writer.WriteLine("<table border=""0"" cellpadding=""0"" cellspacing=""0"" width=""100%""  style=""border-collapse: none; border: 0;"" >")
            writer.WriteLine("<tr style=""border-collapse: none; border: 0;"">")
            writer.WriteLine("<td style=""border-collapse: none; border: 0; vertical-align:top;"">")

            writer.WriteLine("<b>Полосы " & DestinationID & "</b><br><br>")
            writer.WriteLine("<table border=""1"" cellpadding=""5"" cellspacing=""0"" width=""100%"" >")
            writer.WriteLine("<tr style=""background-color:#fdfecd;"">")
            writer.WriteLine("<td><strong>Номер полосы</strong></td>")
            writer.WriteLine("<td><strong>Частота ИЛС</strong></td>")
            writer.WriteLine("<td><strong>Длина, м</strong></td>")
            writer.WriteLine("</tr>")

            Подходы_не_рассчитываются = False

            ' The last leg of the plan ends at the destination, so this is the distance from the
            ' final en-route point to the destination. It reads index wp - 2, so at least two plan
            ' points are needed.
            Dim Расстояние_от_последнего_ППМ_до_Аэропорта_назначения As Integer = Дистанция(Waypoint_широта(wp - 2), Waypoint_долгота(wp - 2), Waypoint_широта(wp - 1), Waypoint_долгота(wp - 1))
            Dim Расстояние_от_предпоследнего_ППМ_до_Аэропорта_назначения As Integer = Расстояние_от_последнего_ППМ_до_Аэропорта_назначения
            ' With only two points there is no earlier leg, so the second-to-last distance stays
            ' equal to the last-leg distance.
            If wp > 2 Then Расстояние_от_предпоследнего_ППМ_до_Аэропорта_назначения = Расстояние_от_последнего_ППМ_до_Аэропорта_назначения + Дистанция(Waypoint_широта(wp - 3), Waypoint_долгота(wp - 3), Waypoint_широта(wp - 2), Waypoint_долгота(wp - 2))

            ' If any limit fails, the empty branch skips runway selection. Runway rows run from
            ' index 1 to количество_полос - 1, so the next branch is taken when there are at least
            ' three runways. Otherwise every runway is marked for approach building.
            If Расстояние_от_последнего_ППМ_до_Аэропорта_назначения < 70 Or Расстояние_от_предпоследнего_ППМ_до_Аэропорта_назначения < 180 Or wp > 9 Or CruisingAlt < 30000 Then

            ElseIf количество_полос > 3 Then
                Процедура_выбора_полосы()
            Else
                Полос_меньше_трех = True
            End If

            ' Selected runways are listed first, in selection order; each row links to an anchor
            ' named after its runway number.
            If Not Количество_выбранных_полос = 0 Then
                For i = 0 To Количество_выбранных_полос - 1
                    Dim j As Integer = Список_выбранных_полос_массив(i)
                    writer.WriteLine("<tr>")
                    writer.WriteLine("<td> <a href=""#link" & номер_полосы(j) & """>" & номер_полосы(j) & "</td>")
                    ' An ILS frequency of 0 means the runway has no ILS, so "нет" is shown
                    ' instead.
                    If частота_ИЛС_полосы(j) = 0 Then
                        writer.WriteLine("<td>нет</td>")
                    Else
                        writer.WriteLine("<td>" & частота_ИЛС_полосы(j) & "</td>")
                    End If
                    writer.WriteLine("<td>" & длина_полосы(j) & "</td>")
                    writer.WriteLine("</tr>")
                Next
            End If

            ' This pass lists the runways not chosen above. f records whether index i is in the
            ' selection list and is cleared after every runway, so one match cannot hide later
            ' runways.
            For i = 1 To количество_полос - 1
                For k = 0 To Количество_выбранных_полос - 1
                    If i = Список_выбранных_полос_массив(k) Then
                        f = True
                    End If
                Next
                If Not f Then
                    writer.WriteLine("<tr>")
                    writer.WriteLine("<td> <a href=""#link" & номер_полосы(i) & """>" & номер_полосы(i) & "</td>")
                    If частота_ИЛС_полосы(i) = 0 Then
                        writer.WriteLine("<td>нет</td>")
                    Else
                        writer.WriteLine("<td>" & частота_ИЛС_полосы(i) & "</td>")
                    End If
                    writer.WriteLine("<td>" & длина_полосы(i) & "</td>")
                    writer.WriteLine("</tr>")
                End If
                f = False
            Next

            writer.WriteLine("</table>")

            ' The image sits in the right-hand cell of the layout table opened above, next to the
            ' runway list.
            writer.WriteLine("</td><td style=""border-collapse: none; border: 0;""> <img src=""" & Appfolder & "\Runways" & Номер & ".png""></td>")

            writer.WriteLine("</tr>")
            writer.WriteLine("</table>")

            Номер = Номер + 1

            Читаем_PPT_NDB()

            ' The heading is written only when at least one of the four conditions below holds.
            If Расстояние_от_последнего_ППМ_до_Аэропорта_назначения < 70 Or Расстояние_от_предпоследнего_ППМ_до_Аэропорта_назначения < 180 Or wp > 9 Or CruisingAlt < 30000 Then
                writer.WriteLine("<br><br><b>Подходы не были расчитаны по следующей причине:</b>")
            End If

            If CruisingAlt < 30000 Then
                Подходы_не_рассчитываются = True
                writer.WriteLine("<br>Эшелон полета ниже 30000 футов.")
            End If
            If wp > 9 Then
                Подходы_не_рассчитываются = True
                writer.WriteLine("<br>Количество ППМ больше 9-ти.")
            End If
            If Расстояние_от_последнего_ППМ_до_Аэропорта_назначения < 70 Then
                Подходы_не_рассчитываются = True
                writer.WriteLine("<br>Точка маршрута <font color = red><b>""" & Waypoint(wp - 2) & """</b></font> находится слишком близко от аэропорта назначения. Чтобы подходы расчитались, эту точку необходимо удалить.")
            End If
            If Расстояние_от_предпоследнего_ППМ_до_Аэропорта_назначения < 180 Then
                Подходы_не_рассчитываются = True
                ' Math.Max keeps the index at zero or above when the plan has only two points and
                ' wp - 3 would be -1.
                writer.WriteLine("<br>Точка маршрута <font color = red><b>""" & Waypoint(Math.Max(wp - 3, 0)) & """</b></font> находится слишком близко от аэропорта назначения. Чтобы подходы расчитались, эту точку необходимо удалить.")
            End If


            ' The page writer is closed here, before any approach is built, so this method no
            ' longer holds the file.
            writer.Close()

            If Подходы_не_рассчитываются = True Then
                Exit Sub
            End If

            ' Selected runways get consecutive second arguments 1, 2, 3… in selection order.
            If Not Количество_выбранных_полос = 0 Then
                For i = 0 To Количество_выбранных_полос - 1
                    Dim j As Integer = Список_выбранных_полос_массив(i)
                    Построение_подхода(j, i + 1)
                Next
            End If

            ' In this branch every runway gets its own index as the second argument. The flag is
            ' reset so it does not carry over to the next run.
            If Полос_меньше_трех Then
                For i = 1 To количество_полос - 1
                    Построение_подхода(i, i)
                Next
                Полос_меньше_трех = False
                Exit Sub
            Else
                ' Runways left out of the selection are all built with the second argument 20.
                For i = 1 To количество_полос - 1
                    For k = 0 To Количество_выбранных_полос - 1
                        If i = Список_выбранных_полос_массив(k) Then
                            f = True
                        End If
                    Next
                    If Not f Then
                        Построение_подхода(i, 20)
                    End If
                    f = False
                Next
            End If

        End If

    End Sub

#End Region

#Region "Настройка путей (программы, симулятора, к планам полета) обновление файла настроек (FlightTabletTu154b2FSX.bin)"


    ''' <summary>
    ''' Presets the dialog to the usual LMTu154 folder when it exists. Cancel leaves the stored path
    ''' unchanged; any choice enables saving.
    ''' </summary>
    Private Sub Кнопка_Изменить_LoadManager_path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Кнопка_Изменить_LoadManager.Click
        If System.IO.Directory.Exists(simroot & "project tupolev\LMTu154 B") Then
            System.IO.Directory.SetCurrentDirectory(simroot & "project tupolev\LMTu154 B")
        End If
        OpenFileDialog1.Filter = "Приложение |*.exe"
        OpenFileDialog1.InitialDirectory = simroot & "project tupolev\LMTu154 B"
        OpenFileDialog1.FileName = "LMTu154.exe"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        TextBox_LM.Text = OpenFileDialog1.FileName
        LoadManager_path = OpenFileDialog1.FileName
        Button_Сохранить.Enabled = True
    End Sub


    ''' <summary>
    ''' A trailing backslash is appended because every sub-path is joined to simroot by
    ''' concatenation.
    ''' </summary>
    Private Sub Кнопка_Изменить_путь_к_симу_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Кнопка_изменить_путь_к_симу.Click
        FolderBrowserDialog1.SelectedPath = simroot
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            simroot = FolderBrowserDialog1.SelectedPath & "\"
            TextBox_Simroot.Text = simroot
            Button_Сохранить.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only a .dat file can be picked. On Cancel nothing changes and the save button stays as it
    ''' was.
    ''' </summary>
    Private Sub Кнопка_Изменить_NAVDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Кнопка_Изменить_NAVDATA.Click
        If System.IO.Directory.Exists(Appfolder) Then
            System.IO.Directory.SetCurrentDirectory(Appfolder)
        End If
        OpenFileDialog3.Filter = "Навигационная база |*.dat"
        OpenFileDialog3.InitialDirectory = Appfolder
        OpenFileDialog3.FileName = "ARPT_RWY.dat"

        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        TextBox_NAV_DATA.Text = OpenFileDialog3.FileName
        файл_NAV_DATA = OpenFileDialog3.FileName
        Button_Сохранить.Enabled = True
    End Sub


    ''' <summary>
    ''' As with simroot, the stored folder ends with a backslash so file names can be appended
    ''' directly.
    ''' </summary>
    Private Sub Кнопка_Изменить_Путь_к_планам_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Кнопка_Изменить_Путь_к_планам.Click
        FolderBrowserDialog2.SelectedPath = Путь_к_планам
        If (FolderBrowserDialog2.ShowDialog = Windows.Forms.DialogResult.OK) Then
            Путь_к_планам = FolderBrowserDialog2.SelectedPath & "\"
            TextBox_путь_к_планам.Text = Путь_к_планам
            Button_Сохранить.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' The button is disabled again after writing; any later path change re-enables it.
    ''' </summary>
    Private Sub Кнопка_Сохранить_Настройки(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Сохранить.Click
        обновление_файла_конфига()
        Button_Сохранить.Enabled = False
    End Sub

    Private Sub Кнопка_Сброс_настроек_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Кнопка_Сброс_настроек.Click
        ' Only the file is removed. The values already loaded stay in memory until the program
        ' restarts.
        System.IO.File.Delete(файл_конфига)
        MsgBox("Файл настроек очищен. При следющем запуске программы будут загружены настройки по умолчанию.")
    End Sub


    ' Процедура обновляет файл настроек
    Public Sub обновление_файла_конфига()
        ' File number 1 is used directly, so no other file may be open under that number during
        ' this call.
        FileOpen(1, файл_конфига, OpenMode.Random)
        ' Each setting has a fixed record number from 1 to 9. Any code reading the file must use
        ' the same numbers and types, or values will land in the wrong fields.
        FilePut(1, LoadManager_path, 1)
        FilePut(1, файл_NAV_DATA, 2)
        FilePut(1, Расч_кол_топлива, 3)
        FilePut(1, TextBox_Вес_для_расчета_числа_пассажиров.Text, 4)
        FilePut(1, коммерческий_груз, 5)
        FilePut(1, PLN, 6)
        FilePut(1, simroot, 7)
        FilePut(1, Путь_к_планам, 8)
        FilePut(1, Больше_не_показывать_про_стоянку, 9)
        FileClose(1)
    End Sub

#End Region

#Region "Обработка кнопки стоянки"

    Private Sub Кнопка_стоянка_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Кнопка_стоянка.Click
        ' After the user has chosen "No" once, the explanation is skipped and the parking spot is
        ' copied straight away.
        If Больше_не_показывать_про_стоянку Then копирование_стоянки() : Exit Sub

        ' Yes copies the parking spot. No also saves the "don't show again" flag to the settings
        ' file before copying. Cancel does nothing.
        Select Case MsgBox("Нажав на эту кнопку можно изменить стоянку отправления. Необходимость может возникнуть, если вы создали план полета из исходного, нажав кнопку ""Обратно"". В этом случае стартовой стоянкой всегда назначается GATE1, однако такой стоянки может реально не быть в аэропорту. " & vbNewLine & vbNewLine & "Изменить стоянку в P3D можно при загрузке плана в симулятор. В FSX, к сожалению, такой возможности нет. Поэтому единственный вариант - это заимствовать стоянку из другого плана полета с тем же аэропортом отправления. Если такого плана еще нет, вы можете создать в FSX временный план полета, в котором задать аэропорт отправления и стоянку. Потом при нажатии этой кнопки выбрать созданный план, и стоянка скопируется из него." & vbNewLine & vbNewLine & "Нажмите ""Нет"", чтобы больше не получать это сообщение.", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, "Внимание!")
            Case MsgBoxResult.Yes
                копирование_стоянки()
            Case MsgBoxResult.No
                Больше_не_показывать_про_стоянку = True
                обновление_файла_конфига()
                копирование_стоянки()
            Case MsgBoxResult.Cancel
        End Select
    End Sub

#End Region

#Region "Служебные процедуры"

    ''' <summary>
    ''' Does nothing unless logging is on. Otherwise it appends one line stamped with HH:mm:ss,
    ''' opening and closing the file on each call so every entry is flushed immediately.
    ''' </summary>
    Public Sub Добавление_записи_в_лог(ByVal Строка As String)

        If logging Then

            ' The True argument appends to the log and creates the file if it does not exist yet.
            Dim sw As New System.IO.StreamWriter(Путь_к_логу, True)
            sw.WriteLine(Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00") & " " & Строка)
            sw.Close()

        End If
    End Sub

#End Region


End Class
