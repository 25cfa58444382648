Imports System.IO

Public Class IniTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test writes into its own folder.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "easylp-ini-" & Guid.NewGuid().ToString("N"))

    Private Function scrivi(ParamArray righe() As String) As String
        Directory.CreateDirectory(dir)
        Dim f As String = Path.Combine(dir, "test.ini")
        File.WriteAllLines(f, righe)
        Return f
    End Function

    <Fact>
    Public Sub ReadsValueIgnoringCaseAndQuotesElseDefault()
        ' The trailing space after "it" and the quotes around "a b" must be dropped. Section and
        ' key match regardless of case. A key present with nothing after "=" gives "" rather than
        ' the default. LANGUAGE under [OTHER] must not be read.
        Dim f As String = scrivi("[GENERAL]", "LANGUAGE = it ", "NAME=""a b""", "EMPTY=", "[OTHER]", "LANGUAGE=en")
        Assert.Equal("it", clsINI.INI_LEGGI(f, "general", "language", "en"))
        Assert.Equal("a b", clsINI.INI_LEGGI(f, "GENERAL", "NAME", ""))
        Assert.Equal("", clsINI.INI_LEGGI(f, "GENERAL", "EMPTY", "x"))
        Assert.Equal("x", clsINI.INI_LEGGI(f, "GENERAL", "MISSING", "x"))
        Assert.Equal("x", clsINI.INI_LEGGI(f, "NOSECTION", "LANGUAGE", "x"))
    End Sub

    <Fact>
    Public Sub ListsTheKeysOfASection()
        ' A comment line and a blank line are not keys. A section with no keys and a missing
        ' section both list nothing.
        Dim f As String = scrivi("[SENSORS-T121]", "Pt100=1", "; a comment", "", "TC K=11", "[EMPTY]", "[X]", "a=1")
        Assert.Equal(New String() {"Pt100", "TC K"}, clsINI.INI_LEGGI(f, "sensors-t121"))
        Assert.Empty(clsINI.INI_LEGGI(f, "EMPTY"))
        Assert.Empty(clsINI.INI_LEGGI(f, "NONE"))
    End Sub

    <Fact>
    Public Sub MissingFileGivesDefaultsAndNoKeys()
        ' The file is never created, so both reads work on a path that does not exist.
        Dim f As String = Path.Combine(dir, "missing.ini")
        Assert.Equal("d", clsINI.INI_LEGGI(f, "GENERAL", "KEY", "d"))
        Assert.Empty(clsINI.INI_LEGGI(f, "GENERAL"))
    End Sub

    <Fact>
    Public Sub WritesIntoNewFileNewSectionAndExistingKey()
        ' The writes create the file and then add a section at the end. Writing to lowercase
        ' "tags" adds to the existing [TAGS], after its key. Rewriting 0000ABCD replaces its value
        ' in place, as the final line order shows.
        Directory.CreateDirectory(dir)
        Dim f As String = Path.Combine(dir, "new.ini")
        clsINI.INI_SCRIVI(f, "TAGS", "0000ABCD", "PUMP 1")
        Assert.Equal("PUMP 1", clsINI.INI_LEGGI(f, "TAGS", "0000abcd", ""))
        clsINI.INI_SCRIVI(f, "GENERAL", "LANGUAGE", "it")
        clsINI.INI_SCRIVI(f, "tags", "00001111", "PUMP 2")
        clsINI.INI_SCRIVI(f, "TAGS", "0000ABCD", "PUMP 3")
        Assert.Equal(New String() {"[TAGS]", "0000ABCD=PUMP 3", "00001111=PUMP 2", "[GENERAL]", "LANGUAGE=it"}, File.ReadAllLines(f))
    End Sub

End Class
