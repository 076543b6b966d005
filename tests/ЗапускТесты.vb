Public Class ЗапускТесты

    <Fact>
    Sub Форма_находит_свои_ресурсы()
        Подготовить()
        Using F = Запустить()
            Assert.Equal(5, F.TabControl1.TabPages.Count)
            Assert.NotNull(F.PictureBox_Багаж.Image)
            Assert.NotNull(F.PictureBox_пассажиры.Image)
            Assert.NotNull(F.PictureBox_топливо.Image)
            Assert.NotNull(F.PictureBox_топливо_израсходовать.Image)
            Assert.NotNull(F.Button2.Image)
            Assert.NotNull(F.BackgroundImage)
            Assert.Contains("LoadManager Tu154", F.Label2.Text)
        End Using
    End Sub

    <Fact>
    Sub Окно_перетаскивается_за_свободную_поверхность()
        Dim Нажатие As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        Подготовить()
        Using F = Запустить()
            F.Location = New Drawing.Point(100, 100)
            Cursor.Position = New Drawing.Point(150, 120)
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F, {Нажатие})
            Cursor.Position = New Drawing.Point(230, 160)
            GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F, {Нажатие})
            Assert.Equal(New Drawing.Point(180, 140), F.Location)
        End Using
    End Sub

End Class
