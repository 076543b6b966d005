''' <summary>
''' Runs three xUnit checks of the loading page. Each starts with Подготовить, writes settings with
''' Записать_настройки and opens the form with Запустить inside Using, so the form is disposed at
''' the end. Results are read from the form's text boxes, from the module-level V1, Vr, V2 and Vref
''' that the speed button sets, and from the text returned by Страница(). The last check waits for a
''' marker file under Sim after the form is closed.
''' </summary>
Public Class ЗагрузкаТесты

    <Fact>
    Sub Скорости_по_весу_на_странице()
        Подготовить()
        Записать_настройки(Планы & "IFR Sheremetyevo to Mineralnye Vody.PLN")
        Using F = Запустить()
            F.TabControl1.SelectedTab = F.TabPage1
            F.Button_расчитать_скорости.PerformClick()
            Assert.Equal("84640", F.TextBox_взлетный_вес.Text)
            ' V1 is a String while the others are Integers, so all four are compared as strings.
            Assert.Equal({"237", "256", "279", "241"}, {V1, CStr(Vr), CStr(V2), CStr(Vref)})
            Assert.Contains("<b>237&nbsp;</b>км/ч", Страница())
            Assert.Contains("<b>241&nbsp;</b>км/ч", Страница())

            F.TextBox_топливо.Text = "30000"
            F.Button_расчитать_скорости.PerformClick()
            ' More fuel must raise the three takeoff speeds, while Vref stays at 241.
            Assert.True(CInt(V1) > 237 And Vr > 256 And V2 > 279)
            Assert.Equal(241, Vref)
        End Using
    End Sub

    <Fact>
    Sub Топливо_урезается_до_предела_а_багаж_делится_по_багажникам()
        Подготовить()
        Записать_настройки("", Груз:=20000, Топливо:=30000)
        Using F = Запустить()
            F.TabControl1.SelectedTab = F.TabPage1
            F.Button_расчитать_скорости.PerformClick()
            Assert.Equal("15549", F.TextBox_топливо.Text)
            Assert.Equal(Drawing.Color.Red, F.TextBox_топливо.ForeColor)
            Assert.Equal("3150", F.TextBox_багажник1.Text)
            Assert.Equal("3145", F.TextBox_багажник7.Text)
            Assert.Equal(2020 + 20000, {F.TextBox_багажник1, F.TextBox_багажник2, F.TextBox_багажник3, F.TextBox_багажник4,
                                        F.TextBox_багажник5, F.TextBox_багажник6, F.TextBox_багажник7}.Sum(Function(Багажник) CInt(Багажник.Text)))
        End Using
    End Sub

    <Fact>
    Sub LoadManager_запускается_по_пути_из_настроек()
        Dim Отметка As String
        Подготовить()
        Записать_настройки("")
        Отметка = Sim & "project tupolev/LMTu154 B/LMTu154.started"
        Using F = Запустить()
            F.TabControl1.SelectedTab = F.TabPage1
            F.Button2.PerformClick()
        End Using
        ' Polls up to 50 times at 100 ms each, about 5 seconds, before the final assert.
        For Ожидание = 1 To 50
            If File.Exists(Отметка) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(File.Exists(Отметка))
    End Sub

End Class
