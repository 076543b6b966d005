' Declares the form's controls and the form-level fields shared by its members: counters and
' weights, configuration, log and plan paths, fixed-size arrays of waypoint strings and Decimal
' coordinates, an NDB table and Boolean flags. Field initializers run in declaration order when
' the form is constructed, before the constructor body, and Dispose releases the component
' container before the base form. The WithEvents control fields let Handles clauses elsewhere in
' the class attach to their events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to any WithEvents field moves every Handles-bound handler to the new
    ''' instance and detaches it from the old one, so these fields should not be reassigned
    ''' casually.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_топливо As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_коммерческий_груз As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_багаж_пассажиров As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_багажник7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_багажник6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_багажник5 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_багажник4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_багажник3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_багажник2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_багажник1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Кнопка_Изменить_LoadManager As System.Windows.Forms.Button
    Friend WithEvents TextBox_LM As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox_Багаж As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_пассажиры As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_топливо As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_топливо_израсходовать As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Three separate OpenFileDialog instances are kept, so each one retains its own FileName
    ''' between uses instead of sharing the last selection.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Сохранить As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label_PLN As System.Windows.Forms.Label
    Friend WithEvents TextBox_NAV_DATA As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Кнопка_Изменить_NAVDATA As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser3 As System.Windows.Forms.WebBrowser
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Кнопка_изменить_путь_к_симу As System.Windows.Forms.Button
    Friend WithEvents TextBox_Simroot As System.Windows.Forms.TextBox
    ''' <summary>
    ''' As with the file dialogs, the two folder dialogs each keep their own SelectedPath between
    ''' uses.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Кнопка_Изменить_Путь_к_планам As System.Windows.Forms.Button
    Friend WithEvents TextBox_путь_к_планам As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Кнопка_стоянка As System.Windows.Forms.Button
    Friend WithEvents Кнопка_Сброс_настроек As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox_число_пассажиров As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Вес_для_расчета_числа_пассажиров As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox_остаток_топлива_при_посадке As System.Windows.Forms.TextBox
    Friend WithEvents Button_расчитать_скорости As System.Windows.Forms.Button
    Friend WithEvents TextBox_взлетный_вес As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser4 As System.Windows.Forms.WebBrowser

    Dim число_пассажиров As Integer = 0
    Dim вес_пассажиров As Integer = 0
    ''' <summary>
    ''' Typed as Object, so 1331 is stored as a boxed Integer, and any arithmetic on it is bound at
    ''' run time rather than checked at compile time.
    ''' </summary>
    Dim вес_пассажиров_и_экипажа As Object = 1331
    Dim вес_фактический As Integer = 54439
    Dim общий_вес_груза_в_багажниках As Integer = 0
    Dim коммерческий_груз As Integer = 0
    Dim simroot As String = ""
    Dim LoadManager_path As String = ""
    ''' <summary>
    ''' Evaluated when the form instance is created, before InitializeComponent, so
    ''' Module1.Appfolder must already hold its value by then.
    ''' </summary>
    Dim файл_конфига As String = Module1.Appfolder & "\FlightTabletTu154b2FSX.bin"
    ''' <summary>
    ''' No initializer, so these two stay Nothing until assigned; &amp; treats Nothing as an empty
    ''' string, but calling a String method on them first throws NullReferenceException.
    ''' </summary>
    Dim файл_NAV_DATA As String
    Dim Путь_к_планам As String
    Dim PLN As String = ""
    Dim PLN_без_пути As String = ""
    Dim FPType As String = ""
    Dim Расч_кол_топлива As Integer = 0
    Dim CruisingAlt As Integer
    ''' <summary>
    ''' VB array bounds are upper bounds, so each of these six arrays has 51 slots, indices 0
    ''' through 50; index 51 raises IndexOutOfRangeException.
    ''' </summary>
    Dim ATCWaypointType(50) As String
    Dim Waypoint(50) As String
    Dim WaypointPos(50) As String
    Dim Waypoint_широта(50) As String
    Dim Waypoint_долгота(50) As String
    Dim курс_полосы(50) As String
    Dim Протяженность_трассы As Integer = 0
    Dim Направление_полета As Double = 0
    Dim Гр As System.Drawing.Graphics
    Dim wp As Integer = 0
    Dim порядковый_номер_полосы As Integer = 0
    Dim Порядковый_номер_ППМ As Integer = 1
    Dim Стартовый_Порядковый_номер_ППМ As Integer = 1
    ''' <summary>
    ''' These fourteen Decimal arrays each have 21 slots, indices 0 through 20, and every slot
    ''' starts at 0D. Decimal keeps coordinate sums free of binary floating-point rounding.
    ''' </summary>
    Dim широта_4th(20) As Decimal
    Dim долгота_4th(20) As Decimal
    Dim широта_3th(20) As Decimal
    Dim долгота_3th(20) As Decimal
    Dim широта_2th(20) As Decimal
    Dim долгота_2th(20) As Decimal
    Dim широта_1th(20) As Decimal
    Dim долгота_1th(20) As Decimal
    Dim широта_TOD(20) As Decimal
    Dim долгота_TOD(20) As Decimal
    Dim широта_ДПРМ(20) As Decimal
    Dim долгота_ДПРМ(20) As Decimal
    Dim широта_БПРМ(20) As Decimal
    Dim долгота_БПРМ(20) As Decimal
    ''' <summary>
    ''' Every flag starts False until code sets it.
    ''' </summary>
    Dim Третий_нужен As Boolean
    Dim Второй_нужен As Boolean
    Dim Расстояние_больше As Boolean
    Dim Подходы_не_рассчитываются As Boolean
    Dim Больше_не_показывать_про_стоянку As Boolean
    Dim Записать_в_память_И21 As Boolean
    Dim Полос_меньше_трех As Boolean
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until an array is assigned or ReDim runs; reading
    ''' Length before that throws.
    ''' </summary>
    Dim Список_выбранных_полос_массив() As String
    ''' <summary>
    ''' Two-dimensional with bounds 50 and 4, giving 51 rows by 5 columns, 255 strings in all, each
    ''' Nothing at first.
    ''' </summary>
    Dim NDB(50, 4) As String
    Dim Количество_NDB As Integer

#Region "Move form"
    ''' <summary>
    ''' Fields rather than locals, so values set in one event handler call are still there in later
    ''' calls.
    ''' </summary>
    Dim newPoint As New System.Drawing.Point
    Dim offsetX, offsetY As Integer
#End Region

    Dim logging As Boolean = False
    Dim Desktop As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
    ''' <summary>
    ''' Depends on Desktop being initialized first; if these two declarations were swapped, Desktop
    ''' would still be Nothing here and the path would lose its folder part.
    ''' </summary>
    Dim Путь_к_логу As String = Desktop & "\FlifhtTablet_log.log"

#Region "Начало"
    ''' <summary>
    ''' Before this body runs, all of the field initializers above have already executed, so the
    ''' configuration and log paths are set before any control is created.
    ''' </summary>
    Public Sub New()
        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        InitializeComponent()
    End Sub
#End Region

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees that MyBase.Dispose still runs if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, and other managed objects
            ' must not be touched. components is Nothing when nothing was added to the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
