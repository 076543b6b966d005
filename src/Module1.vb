''' <summary>
''' Module-level state shared across the program: form references, a data folder path, departure and
''' destination airport text fields, parallel runway arrays and speed values.
''' </summary>
Module Module1

#Region "Значения переменных"

    Public F1 As Form1
    Public F2 As Выбор_полосы

    ''' <summary>
    ''' If the appdata variable is unset, the lookup returns Nothing and the path becomes only the
    ''' relative suffix.
    ''' </summary>
    Public Appfolder As String = Environment.GetEnvironmentVariable("appdata") & "\FlightTabletTu154b2FSX"

    Public DepartureID, DestinationID As String
    Public DepartureAP, DestinationAP As String
    Public DepartureLLA, DestinationLLA As String
    Public DepartureName, DestinationName As String
    Public Departure_широта, Departure_долгота As String
    Public Destination_широта, Destination_долгота As String

    Public Позиция As String

    Public Количество_выбранных_полос As Integer = 0
    Public количество_полос As Integer = 1

    ''' <summary>
    ''' A bound of 50 gives 51 slots, indices 0 to 50; the five runway arrays line up by index.
    ''' </summary>
    Public номер_полосы(50) As String
    Public частота_ИЛС_полосы(50) As Double
    Public длина_полосы(50) As Integer
    Public Широта_торца_полосы(50) As Double
    Public Долгота_торца_полосы(50) As Double

    Public Список_выбранных_полос As String = ""

    Public Номер As Integer = 0

    ''' <summary>
    ''' Only V1 is a String; Vr, V2 and Vref are Integers that start at 0.
    ''' </summary>
    Public V1 As String = "0", Vr, V2, Vref As Integer

    Public Кнопка_расчет_скоростей As Boolean


#End Region


End Module
