''' <summary>
''' A form that lets the user pick at most three runways at the destination airport. On load it
''' fills ListView1 from the shared runway arrays. ListView1_ItemCheck keeps the shared
''' Количество_выбранных_полос count and flags a fourth check. ListView1_ItemChecked then clears
''' that check. Button1 appends the chosen runway indices to Список_выбранных_полос and closes the
''' form.
''' </summary>
Public Class Выбор_полосы
  Dim последний_выбранный_пункт As Integer = 0, лишний_пункт As Boolean ' для снятия лишней, четвертой отметки.

  Private Sub Выбор_полосы_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    F2 = Me

    Label1.Text = "В аэропорту назначения " & Trim(Избавляемся_от_регистра(DestinationAP)) & " (" & DestinationID & ") " & vbCrLf &
    "более трех полос.Однако в память ""И-21"" можно загрузить" & vbCrLf &
    "координаты точек подходов не более, чем для трех полос." & vbCrLf &
    "Выберите полосы (не более трех), на одну из которых" & vbCrLf &
    "вероятнее всего вы будете садиться." & vbCrLf &
    "Для остальных полос будет возможен ввод координат вручную."

    Dim bitmap1 As New Bitmap(Appfolder & "\Runways" & Номер & ".png")
    PictureBox1.Image = bitmap1
    Dim частота As String
    ' The runway arrays are read from index 1. If количество_полос is 5, rows are added for
    ' indices 1 to 4.
    For счетчик2 As Integer = 1 To количество_полос - 1
      If частота_ИЛС_полосы(счетчик2) = 0 Then
        частота = "Не оборудовано"
      Else
        частота = частота_ИЛС_полосы(счетчик2)
      End If
      ' The first column holds the index minus one, which equals the row's position. Button1_Click
      ' adds the one back.
      ListView1.Items.Add(счетчик2 - 1)
      ListView1.Items(счетчик2 - 1).SubItems.Add(номер_полосы(счетчик2))
      ListView1.Items(счетчик2 - 1).SubItems.Add(частота)
      ListView1.Items(счетчик2 - 1).SubItems.Add(длина_полосы(счетчик2))
    Next
  End Sub

  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    Dim номер As Integer
    For n As Integer = 0 To ListView1.CheckedItems.Count - 1
      номер = CInt(ListView1.CheckedItems(n).SubItems(0).Text) + 1
      Список_выбранных_полос = Список_выбранных_полос & номер & ","
    Next
    Close()
  End Sub

  Private Sub ListView1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView1.ItemCheck
    ' ItemCheck fires before the state changes, so an item that is still unchecked is the one
    ' being checked.
    If ListView1.Items.Item(e.Index).Checked = False Then
      Количество_выбранных_полос = Количество_выбранных_полос + 1
    Else
      Количество_выбранных_полос = Количество_выбранных_полос - 1
    End If
    'Лишнюю, четвертую отметку снимает ListView1_ItemChecked:
    If Количество_выбранных_полос > 3 Then
      последний_выбранный_пункт = e.Index
      лишний_пункт = True
    End If
  End Sub

  ''' <summary>
  ''' Lowercases the string, keeps the original first character, and uppercases the letter after the
  ''' first "/", space and "-". For example, "NEW YORK" becomes "New York".
  ''' </summary>
  Function Избавляемся_от_регистра(строка As String) As String
    Dim символ, символ2, символ3, Результат, первая_буква As String
    Результат = LCase(строка)
    первая_буква = GetChar(строка, 1)
    If InStr(строка, "/") <> 0 Then
      символ3 = GetChar(Результат, InStr(строка, "/") + 1)
      Результат = Результат.Replace("/" & символ3, "/" & UCase(символ3))
    End If
    If InStr(строка, " ") <> 0 Then
      символ2 = GetChar(Результат, InStr(строка, " ") + 1)
      Результат = Результат.Replace(" " & символ2, " " & UCase(символ2))
    End If
    If InStr(строка, "-") <> 0 Then
      символ = GetChar(Результат, InStr(строка, "-") + 1)
      Результат = Результат.Replace("-" & символ, "-" & UCase(символ))
    End If
    Результат = Результат.Remove(0, 1)
    Результат = первая_буква & Результат
    Return Результат
  End Function

  Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
    If лишний_пункт = True Then
      ' Unchecking here raises ItemCheck again, which lowers the count back to three.
      ListView1.Items.Item(последний_выбранный_пункт).Checked = False
    End If
    лишний_пункт = False
  End Sub
End Class
