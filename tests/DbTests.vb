' Tests SQLiteService on real database files, each placed in a fresh temporary folder by TempDb
' and connected through Open, which fails the test unless Connect returns True. The first test
' covers counting, reading, writing, a TOLOWER SQL function, rollback, persistence across a
' reconnect, and letting go of the old file when DbFile changes while connected. The second builds
' OV over two such services. The third expects reads on missing tables, or on a service that never
' connected, to give empty values instead of throwing.
Imports System.Data
Imports BRIROVO.Db
Imports BRIROVO.Utility

Public Class DbTests

    Private Shared Function Open(file As String) As SQLiteService
        Dim ss As New SQLiteService With {.DbFile = file}
        Assert.True(ss.Connect())
        Return ss
    End Function

    Private Shared Function TempDb() As String
        ' The folder is created but the file is only named, so Connect is expected to create the
        ' database file itself.
        Dim d As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(d)
        Return Path.Combine(d, "t.db")
    End Function

    <Fact>
    Public Sub SQLiteServiceCountsReadsChangesAndLowersThroughTOLOWER()
        Dim f As String = TempDb()
        Dim ss As SQLiteService = Open(f)
        ss.Modify("CREATE TABLE ev(id INTEGER, name TEXT)")
        ' ÉTÉ checks that TOLOWER lowers letters beyond ASCII, which SQLite's built-in lower()
        ' leaves alone unless ICU is loaded.
        ss.Modify("INSERT INTO ev VALUES (1, 'New Year'), (2, 'Birthday'), (3, 'ÉTÉ')")
        Assert.Equal(3, ss.Count("ev"))
        Assert.Equal(1, ss.Count("ev", "id > 2"))
        Dim t As DataTable = ss.RetrieveSet("SELECT id, name FROM ev ORDER BY id")
        Assert.Equal({"New Year", "Birthday", "ÉTÉ"}, t.Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString))
        ss.Modify("UPDATE ev SET name = 'NEW YEAR EVE' WHERE id = 1")
        Assert.Equal("new year eve", ss.Retrieve1V("SELECT TOLOWER(name) FROM ev WHERE id = 1"))
        Assert.Equal("2", ss.Retrieve1V("SELECT id FROM ev WHERE TOLOWER(name) = 'birthday'"))
        Assert.Equal("été", ss.Retrieve1V("SELECT TOLOWER(name) FROM ev WHERE id = 3"))
        ' Rollback after the DELETE must leave all three rows. The UPDATE made before the
        ' transaction is checked again after reopening.
        Dim tr = ss.BeginTransaction()
        ss.Modify("DELETE FROM ev")
        tr.Rollback()
        Assert.Equal(3, ss.Count("ev"))
        ss.Disconnect()
        ' Reopened: the change was kept in the file.
        ss = Open(f)
        Assert.Equal("NEW YEAR EVE", ss.Retrieve1V("SELECT name FROM ev WHERE id = 1"))
        ss.Disconnect()
        ' Connected to another file: the first one is let go.
        f = TempDb()
        ss = Open(f)
        ' DbFile is switched while connected and Connect is called again. On Linux, ls -l of
        ' /proc/<pid>/fd lists the target of each open descriptor, so the first file must not
        ' appear there.
        ss.DbFile = TempDb()
        Assert.True(ss.Connect())
        Dim fds As String = "", e As String = ""
        TProcess.GetExternalOutput("ls", "-l /proc/" & Process.GetCurrentProcess.Id & "/fd", fds, e)
        Assert.DoesNotContain(f, fds)
        ss.Disconnect()
    End Sub

    <Fact>
    Public Sub OVKeepsSettingsAndFindsTextsFallingBackToTheCode()
        Dim app As SQLiteService = Open(TempDb()), lang As SQLiteService = Open(TempDb())
        app.Modify("CREATE TABLE appsettings(property TEXT, value TEXT)")
        lang.Modify("CREATE TABLE langtext(langid TEXT, code TEXT, text TEXT)")
        lang.Modify("INSERT INTO langtext VALUES ('de', 'hello', 'Hallo'), ('fr', 'hello', 'Bonjour')")
        Dim ov As New OV(app, lang, "de")
        Assert.Equal("", ov.GetAppSetting("u_ver"))
        ov.SetAppSetting("u_ver", "1.0")
        ' The second value carries a single quote, which must be escaped inside SQL text, and the
        ' count below expects the key to have one row, not two.
        ov.SetAppSetting("u_ver", "it's 2.0")
        Assert.Equal("it's 2.0", ov.GetAppSetting("u_ver"))
        Assert.Equal(1, app.Count("appsettings"))
        Assert.Equal("Hallo", ov.GetLangText("hello"))
        Assert.Equal("Bonjour", ov.GetLangText("hello", "fr"))
        Assert.Equal("no_such_key", ov.GetLangText("no_such_key"))
        Assert.Equal("", ov.GetLangText(""))
        app.Disconnect() : lang.Disconnect()
    End Sub

    <Fact>
    Public Sub FailuresAreQuiet()
        Dim ss As SQLiteService = Open(TempDb())
        ' Reading a missing table is expected to give an empty value of each method's type: no
        ' rows, 0 or "".
        Assert.Equal(0, ss.RetrieveSet("SELECT * FROM missing").Rows.Count)
        Assert.Equal(0, ss.Count("missing"))
        Assert.Equal(0, ss.Count("missing", "1 = 1"))
        Assert.Equal("", ss.Retrieve1V("SELECT nothing FROM missing"))
        Assert.False(ss.Modify("NOT SQL"))   ' but a failing write says so
        ss.Disconnect()
        ' A folder is no database file; a never connected service answers the same way.
        Dim bad As New SQLiteService With {.DbFile = Path.GetTempPath()}
        Assert.False(bad.Connect())
        Dim none As New SQLiteService
        Assert.Null(none.BeginTransaction())
        Assert.Equal(0, none.Count("t"))
        Assert.Equal("", none.Retrieve1V("SELECT 1"))
    End Sub

End Class
