''' <summary>
''' Tests approach geometry and runway selection in Form1. The first test checks that the
''' point-from-course-and-distance helpers round-trip through the distance and course functions. The
''' other tests start the form on generated or stub plans, answer the runway selection window
''' through Когда_откроется_окно, and then inspect the page, the I21 file and the approach image,
''' using Точек_на_схеме to count plotted points.
''' </summary>
Public Class ПодходТесты

    <Fact>
    Sub Точка_по_курсу_и_дистанции_лежит_на_них()
        Using F As New Form1
            ' The target point lies 100 units away at course 40 from 55.5, 37.5; the checks below
            ' compute the distance and course back from it.
            Dim Широта As Double = F.широта2(55.5, 40, 100)
            Dim Долгота As Double = F.долгота2(37.5, 55.5, Широта, 40, 100)
            ' The inputs mix dot and comma decimal separators (invariant and ru-RU formats), and
            ' both must give the same distance.
            Assert.Equal(100, F.Дистанция2("55.5", "37,5", Широта.ToString(Globalization.CultureInfo.InvariantCulture), Долгота.ToString(New Globalization.CultureInfo("ru-RU"))))
            Assert.Equal(40, F.Курс_на_точку(ГМС(55.5, "N"), ГМС(37.5, "E"), ГМС(Широта, "N"), ГМС(Долгота, "E")))
            Assert.Equal(0.5, F.Поправка_на_широту(1, 59, 61), 6)
        End Using
    End Sub

    <Fact>
    Sub Полосы_выбранные_в_окне_идут_первыми_и_остаются_при_пересчете_скоростей()
        Dim Пунктов As Integer
        Dim Окно_открылось_снова As Boolean
        Подготовить()
        Записать_настройки(Планы & "IFR Sheremetyevo to Pulkovo.PLN")
        Когда_откроется_окно(Sub(Окно)
                                 ' The only modal window expected at this startup is the runway
                                 ' selection form: the handler records how many runways it offers,
                                 ' checks them all and confirms.
                                 Dim Выбор = DirectCast(Окно, Выбор_полосы)
                                 Пунктов = Выбор.ListView1.Items.Count
                                 For Each Пункт As ListViewItem In Выбор.ListView1.Items
                                     Пункт.Checked = True
                                 Next
                                 Выбор.Button1.PerformClick()
                             End Sub)
        Using F = Запустить()
            Assert.Equal(4, Пунктов)
            ' The chosen runways are stored as indices, each followed by a comma.
            Assert.Equal("1,2,3,", Список_выбранных_полос)
            Dim Текст = Страница()
            ' Selected runways come first on the page, so 10R appears before 28L.
            Assert.True(Текст.IndexOf("#link10R") < Текст.IndexOf("#link28L"))
            Assert.Contains("Подход на полосу 28R</b> (курс: 288, частота ИЛС: 111.1 мГц)" & Environment.NewLine & "<br><span style=""font-size:10px;"">Частота ДПРМ: " & Environment.NewLine & "(<b>PL</b>) 850 кГц.", Текст)
            Assert.Contains("<font color=red>", Текст)
            Assert.Contains("Подход на полосу 28L", Текст)
            Dim Точки = Точки_И21()
            Assert.Contains("ppm_1", Точки)
            Assert.Contains("ppm_3", Точки)
            ' Only three I21 points are written for this plan.
            Assert.DoesNotContain("ppm_4", Точки)

            Когда_откроется_окно(Sub(Окно)
                                     Окно_открылось_снова = True
                                     Окно.Close()
                                 End Sub)
            F.TabControl1.SelectedTab = F.TabPage1
            F.Button_расчитать_скорости.PerformClick()
            ' Recalculating speeds must reuse the stored selection without opening the runway
            ' window again; the handler would set the flag if it opened.
            Assert.False(Окно_открылось_снова)
            Текст = Страница()
            Assert.True(Текст.IndexOf("#link10R") < Текст.IndexOf("#link28L"))
            ' The whole I21 file must be unchanged by the recalculation.
            Assert.Equal(Точки, Точки_И21())
        End Using
    End Sub

    <Fact>
    Sub Схема_подхода_вмещает_TOD_и_точки_у_аэропорта()
        'TOD за точкой DEPP, севернее всех точек: на схеме полосы 30 все шесть точек
        Подготовить()
        Записать_настройки(Записать_план("North.PLN", 38000, "DEPP 44.2600 43.9744", "WPTA 43.6522 44.2019", "URMM 44.2251 43.0819"))
        Запустить().Dispose()
        ' 2.png is the approach image for the second runway; here all six points must fall inside
        ' it.
        Assert.Equal(6, Точек_на_схеме(Appfolder & "\2.png"))

        'Последний участок 500 км с востока, больше четырех градусов: TOD, 1-й и 4-й повороты и аэропорт на схеме, DEPP за краем
        Подготовить()
        Записать_настройки(Записать_план("East.PLN", 35000, "DEPP 44.8367 49.3327", "URMM 44.2251 43.0819"))
        Запустить().Dispose()
        ' With the long eastern leg, DEPP falls outside the image, leaving four visible points.
        Assert.Equal(4, Точек_на_схеме(Appfolder & "\2.png"))
    End Sub

End Class
