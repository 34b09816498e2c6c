''' <summary>
''' Checks that the module-level settings resolve for form "15_МО": its database code and version,
''' the UDL path under the startup folder, the database file name, a Jet connection string filled in
''' with String.Format, and the project and program titles.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub SettingsAreDerivedForForm15OfTheMO()
        Assert.Equal("15_МО", номерГЛР)
        Assert.Equal("54", dict_CodesBD(номерГЛР))
        Assert.Equal(accVersion, dict_Version(номерГЛР))
        Assert.Equal("File Name=" & Application.StartupPath & "\Настройка\PathToMDB.UDL", strConnFromUDL)
        Assert.EndsWith("\БД_15_ГЛР_МО_2.1.mdb", strBD)
        Dim connection = String.Format(strConnBD, strBD)
        Assert.Contains("Provider=Microsoft.Jet.OLEDB.4.0", connection)
        Assert.Contains(strBD, connection)
        Assert.Equal("ГЛР_15_МО_2.1", appProject)
        Assert.Equal("АРМ 15-ГЛР", strНазваниеПр)
    End Sub
End Class
