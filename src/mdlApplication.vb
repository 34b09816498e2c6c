''' <summary>
''' Module fields initialize in the order they appear, so each derived value below must stay beneath
''' the values it is built from.
''' </summary>
Module mdlПараметры
    Public Const m_КнСловаря As Boolean = False

    ''' <summary>
    ''' Index 3 ("Настройка") supplies the folder for the UDL path in strConnFromUDL, so reordering
    ''' this array changes that path.
    ''' </summary>
    Public nameFolders() As String = {"АрхивыДляПересылки", "Загрузка", "Шаблоны", "Настройка"}
    Public fileProtocol As String = Application.StartupPath + "\ПротоколЗагрузки.txt"
    Public fileErrors As String = Application.StartupPath + "\ПротоколОшибок.txt"

    ' Идентификаторы текущей базы
    Public КодСубъекта As String = ""
    Public КодЛесничества As String = ""

    ' Версия формы и её БД
    Public appVersion As String = "2.1"     ' Версия текущей формы
    Public accVersion As String = "2.1"     ' Версия фомры для текущей БД
    Public accVersionCur As String = ""     ' Версия текущей БД
    Public КодБД As String = ""     ' Код текущей БД (используется при переносе/копировании)

    ' МО или ООПТ?
    Public ООПТ_МО_Или_Нет = "МО"
    Public номерГЛР_безООПТ As String = "15"
    ''' <summary>
    ''' Gives "15" + "_" + "МО" = "15_МО", which has to match the keys of dict_CodesBD and
    ''' dict_Version.
    ''' </summary>
    Public номерГЛР As String = номерГЛР_безООПТ + "_" + ООПТ_МО_Или_Нет
    ' Папка расположения текущей БД
    Public strBD As String = Application.StartupPath + "\БД_" & номерГЛР_безООПТ & "_ГЛР_МО_2.1.mdb"
    ' Название проекта
    Public appProject As String = "ГЛР_" & номерГЛР & "_" & appVersion
    ' Заголовок к форме "Приказ №..."
    Public strПриказ As String = "Приложение " & номерГЛР_безООПТ & " к приказу Минприроды России от 06.10.2016 №514"
    ' Название пространства имен
    Public strНазваниеПр As String = "АРМ " & номерГЛР_безООПТ & "-ГЛР" & IIf((номерГЛР.Contains("ООПТ")), " ООПТ", "")
    ' Пояснение к заголовку формы
    Public strПояснениеКЗаголовку As String = "для формирования сведений по форме " & номерГЛР_безООПТ & " ГЛР"

    ' Словарь форм и соотвествующих им баз. ВНИМАНИЕ: код относится к МО_СУБ => для ООПТ МО из соответствующих БД
    Public dict_CodesBD As New Dictionary(Of String, String) From _
    {
        {"9_МО", "53"},
        {"15_МО", "54"},
        {"16_МО", "55"}
    }
    ' Словарь версий форм
    Public dict_Version As New Dictionary(Of String, String) From _
   {
        {"9_МО", "2.1"},
        {"15_МО", "2.1"},
        {"16_МО", "2.1"}
   }
    'Словарь заголовков к формам
    Public dict_Заголовок As New Dictionary(Of String, String) From _
   {
        {"9", "Сведения об объемах использования лесов"},
        {"15", "Установленные и выполненные мероприятия по воспроизводству лесов"},
        {"16", "Установленные и выполненные мероприятия по охране и  защите лесов"}
   }


    ' Информация о разработчике
    Public appInfoTech As String = "© ФГБУ «Brinevik», 2019 (версия " & appVersion & ")" &
                                    vbNewLine & "Информационная поддержка (000) 000 00 00" & vbNewLine

    ' Строка подключения
    Public strConnBD As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='{0}';Persist Security Info=False;"
    ''' <summary>
    ''' Resolves to &lt;StartupPath&gt;\Настройка\PathToMDB.UDL.
    ''' </summary>
    Public strConnFromUDL As String = "File Name=" & Application.StartupPath & "\" & nameFolders(3) & "\PathToMDB.UDL"

    ' Подключение
    Public cn As New OleDb.OleDbConnection
    ' Набор данных
    Public ds As New DataSet

    ' Название файла шаблона (ГЛР_<Cубъекты лесничества>)
    Public Shablon_GLR_sub As String = номерГЛР_безООПТ & "-ГЛР_шаблон_суб.xls"

    ' Название файла шаблона (ГЛР_<Лесничества>)
    Public Shablon_GLR_lesn As String = номерГЛР_безООПТ & "-ГЛР_шаблон_лесн.xls"

    ' Excel
    Public myWB As New Object         ' myWorkBook
    Public myWS As New Object         ' myWorkSheet

    ' Список таблиц, используемых в работе
    Public listTables As New List(Of String) From {"Вход", "ПериодОтчета"}
End Module

''' <summary>
''' Adds nothing beyond the two constructors, so it can be caught separately from other exceptions.
''' </summary>
Public Class MyException
    Inherits Exception
    Public Sub New()
    End Sub
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
