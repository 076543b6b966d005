''' <summary>
''' Tests how the program reads FSX flight plans and writes output from them. Each test prepares a
''' plan, either a stub plan or one built by Записать_план or План_с_повтором_OKLAD, points the
''' settings at it, and starts the form once. The checks then read the checklist page through
''' Страница and the I21 waypoint file through Точки_И21. The tests cover route and runway listing,
''' course calculation, fallback airport names, the reasons shown when no approaches are calculated,
''' VFR-to-IFR conversion and reversed plans up to 51 points.
''' </summary>
Public Class ПланТесты

    <Fact>
    Sub План_дает_страницу_с_маршрутом_полосами_и_ППМ_для_И21()
        Подготовить()
        Записать_настройки(Планы & "IFR Sheremetyevo to Mineralnye Vody.PLN")
        Запустить().Dispose()

        ' The page is written during startup, so it is read after the form has already been
        ' disposed.
        Dim Текст = Страница()
        Assert.Contains("Moscow/Sheremetyevo(UUEE) &nbsp;–&nbsp;&nbsp;Mineralnye Vody(URMM)", Текст)
        For Each Точка In {"UUEE", "OKLAD", "RATIN", "VOLOG", "KOSTA", "LUNIS", "URMM"}
            Assert.Contains("<td><b>" & Точка & "</b></td>", Текст)
        Next
        Assert.Contains("<td>149</td>" & Environment.NewLine & "<td>189</td>", Текст)
        Assert.Contains("Общая протяженность трассы: </td>" & Environment.NewLine & "<td><b>1372</b>", Текст)
        Assert.Contains("<td> <a href=""#link12"">12</td>" & Environment.NewLine & "<td>110.1</td>" & Environment.NewLine & "<td>3900</td>", Текст)
        Assert.Contains("<td> <a href=""#link30"">30</td>", Текст)

        Dim Точки = Точки_И21()
        ' 55*58.4 means 55° 58.4'. For UUEE at 55.9728, 0.9728×60 = 58.37 minutes, which rounds to
        ' 58.4.
        Assert.Contains("ppm_01=55*58.4,37*24.9", Точки)
        Assert.Contains("ppm_07=44*13.5,43*04.9", Точки)
        ' The seven route points give ppm_01 to ppm_07 and nothing beyond.
        Assert.DoesNotContain("ppm_08", Точки)
    End Sub

    <Fact>
    Sub Курс_на_точку_по_сторонам_света_и_через_север()
        ' The form is never shown, so Load does not run and only the calculation method is
        ' exercised.
        Using F As New Form1
            Assert.Equal(0, F.Курс_на_точку("N55° 00' 00.00""", "E37° 00' 00.00""", "N56° 00' 00.00""", "E37° 00' 00.00"""))
            Assert.Equal(90, F.Курс_на_точку("N00° 00' 00.00""", "E37° 00' 00.00""", "N00° 00' 00.00""", "E38° 00' 00.00"""))
            Assert.Equal(180, F.Курс_на_точку("N55° 00' 00.00""", "E37° 00' 00.00""", "N54° 00' 00.00""", "E37° 00' 00.00"""))
            ' In the western hemisphere, a point further west lies at a course of 270.
            Assert.Equal(270, F.Курс_на_точку("N00° 00' 00.00""", "W01° 00' 00.00""", "N00° 00' 00.00""", "W02° 00' 00.00"""))
            ' A slight westward offset must wrap to 359 rather than give a negative course.
            Assert.Equal(359, F.Курс_на_точку("N55° 00' 00.00""", "E37° 00' 00.00""", "N56° 00' 00.00""", "E36° 59' 00.00"""))
            ' Half as much westward offset rounds to 0, not 360.
            Assert.Equal(0, F.Курс_на_точку("N55° 00' 00.00""", "E37° 00' 00.00""", "N56° 00' 00.00""", "E36° 59' 30.00"""))
            Assert.Equal(1, F.Курс_на_точку("N55° 00' 00.00""", "E37° 00' 00.00""", "N56° 00' 00.00""", "E37° 01' 00.00"""))
        End Using
    End Sub

    <Fact>
    Sub Аэропорт_которого_нет_в_базе_берет_название_из_плана()
        Подготовить()
        ' The base holds only UUDD, so neither UUEE nor URMM is found in it, and the names must
        ' come from the plan itself.
        File.WriteAllText(Папка & "/ARPT_RWY.dat", "UUDD,MOSCOW/DOMODEDOVO,14L,148,110.70,3794,55.4285,37.8771" & vbLf)
        Записать_настройки(Планы & "IFR Sheremetyevo to Mineralnye Vody.PLN", Папка & "/ARPT_RWY.dat")
        Запустить().Dispose()

        Dim Текст = Страница()
        Assert.Contains("Sheremetyevo(UUEE) &nbsp;–&nbsp;&nbsp;Mineralnye Vody(URMM)", Текст)
        ' Without base entries there are no runway links and no approach sections.
        Assert.DoesNotContain("#link", Текст)
        Assert.DoesNotContain("Подход на полосу", Текст)
    End Sub

    <Fact>
    Sub Страница_называет_причины_без_подходов()
        Подготовить()
        Записать_настройки(Планы & "VFR Sheremetyevo to Domodedovo.PLN")
        Запустить().Dispose()
        Dim Текст = Страница()
        Assert.Contains("Подходы не были расчитаны", Текст)
        ' The VFR stub plan trips the altitude check and the too-close-point checks, but not the
        ' point-count check.
        Assert.Contains("Эшелон полета ниже 30000 футов.", Текст)
        Assert.Contains("""OKTAR""</b></font> находится слишком близко", Текст)
        Assert.Contains("""UUEE""</b></font> находится слишком близко", Текст)
        Assert.DoesNotContain("Количество ППМ больше 9-ти.", Текст)
        Assert.DoesNotContain("Подход на полосу", Текст)

        'Десять точек при тех же длинных последних участках
        Записать_настройки(План_с_повтором_OKLAD(4))
        Запустить().Dispose()
        Текст = Страница()
        ' Ten points trigger the point-count reason, while the altitude and distance checks of the
        ' IFR plan pass.
        Assert.Contains("Количество ППМ больше 9-ти.", Текст)
        Assert.DoesNotContain("Эшелон полета ниже", Текст)
        Assert.DoesNotContain("слишком близко", Текст)
        Assert.DoesNotContain("Подход на полосу", Текст)

        'Прямой план из двух точек ближе 180 км: предпоследней точки нет, называется аэропорт отправления
        Записать_настройки(Записать_план("Direct.PLN", 35000, "UUEE 55.9728 37.4147", "UUDD 55.4088 37.9063"))
        Запустить().Dispose()
        Текст = Страница()
        ' With only two points, the point before the destination is the departure airport itself.
        Assert.Contains("""UUEE""</b></font> находится слишком близко от аэропорта назначения. Чтобы подходы расчитались, эту точку необходимо удалить.", Текст)
        Assert.DoesNotContain("Подход на полосу", Текст)
    End Sub

    <Fact>
    Sub VFR_план_становится_IFR_в_той_же_папке()
        Подготовить()
        ' The plan is placed outside the default plans folder to show that the converted file
        ' stays next to the original.
        Directory.CreateDirectory(Sim & "VFR plans")
        File.Copy(Планы & "VFR Sheremetyevo to Domodedovo.PLN", Sim & "VFR plans/VFR Sheremetyevo to Domodedovo.PLN")
        Записать_настройки(Sim & "VFR plans/VFR Sheremetyevo to Domodedovo.PLN")
        Using F = Запустить()
            Когда_откроется_окно(Sub(Окно) Нажать(Окно, "Yes"))
            ' Conversion asks for confirmation in a modal window; the handler answers Yes, so the
            ' VFR file is replaced by an IFR-named file in the same folder.
            F.Смена_типа_плана()
        End Using
        Assert.False(File.Exists(Sim & "VFR plans/VFR Sheremetyevo to Domodedovo.PLN"))
        Assert.Contains("<FPType>IFR</FPType>", File.ReadAllText(Sim & "VFR plans/IFR Sheremetyevo to Domodedovo.PLN"))
    End Sub

    <Fact>
    Sub Обратный_план_переворачивает_маршрут_с_заданным_эшелоном()
        Подготовить()
        Записать_настройки(Планы & "IFR Sheremetyevo to Mineralnye Vody.PLN")
        Using F = Запустить()
            F.Создаем_обратный_план(33000)
        End Using
        Dim План = File.ReadAllText(Планы & "IFR Mineralnye Vody to Sheremetyevo.PLN")
        Assert.Contains("<CruisingAlt>33000</CruisingAlt>", План)
        Assert.Contains("<DepartureID>URMM</DepartureID>", План)
        Assert.Contains("<DestinationID>UUEE</DestinationID>", План)
        ' Finds where each waypoint tag starts, listed in the expected reversed route order.
        Dim Порядок = {"URMM", "LUNIS", "KOSTA", "VOLOG", "RATIN", "OKLAD", "UUEE"}.Select(Function(Точка) План.IndexOf("<ATCWaypoint id=""" & Точка & """>")).ToArray()
        ' A missing tag gives IndexOf −1; combined with the ascending check below, this requires
        ' every tag to be present and in order.
        Assert.True(Порядок(0) > 0)
        Assert.Equal(Порядок.OrderBy(Function(Место) Место), Порядок)

        'Наибольший план, который читает программа: 51 точка
        Записать_настройки(План_с_повтором_OKLAD(45))
        Using F = Запустить()
            F.Создаем_обратный_план(33000)
        End Using
        План = File.ReadAllText(Планы & "IFR Mineralnye Vody to Sheremetyevo.PLN")
        ' Splitting on the tag gives one more piece than the number of tags.
        Assert.Equal(51, План.Split({"<ATCWaypoint id="}, StringSplitOptions.None).Length - 1)
        ' The file must end with the closing tag and a newline, so the largest plan is written out
        ' in full.
        Assert.EndsWith("</SimBase.Document>" & Environment.NewLine, План)
    End Sub

End Class
