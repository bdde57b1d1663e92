''' <summary>
''' Checks two helpers of modProcess: pc_StrToSQL, which writes a value as an SQL literal, and
''' pc_Decryption, which must read back, line by line, the files the DatFiles tool writes.
''' </summary>
Public Class ProcessTests

    <Fact>
    Public Sub StrToSQL_WritesLiterals()
        ' A quote inside text is doubled, and the whole is wrapped in single quotes.
        Assert.Equal("'O''Brien'", ImExStore.modProcess.pc_StrToSQL("O'Brien"))
        ' Both Nothing and DBNull give Nothing rather than any text.
        Assert.Null(ImExStore.modProcess.pc_StrToSQL(Nothing))
        Assert.Null(ImExStore.modProcess.pc_StrToSQL(DBNull.Value))
        ' A date becomes yyyy-MM-dd HH:mm:ss in quotes.
        Assert.Equal("'2026-03-04 05:06:07'", ImExStore.modProcess.pc_StrToSQL(New Date(2026, 3, 4, 5, 6, 7)))
        Assert.Equal("1.5", ImExStore.modProcess.pc_StrToSQL(1.5))
    End Sub

    <Fact>
    Public Sub Decryption_ReadsWhatTheDatToolWrote()
        ' A fresh folder per run, so files from an earlier run cannot be read back.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        DatFiles.DatFiles.Main({dir, "127.0.0.1,1433", "sa", "p@ss", "Store", "0", "B001"})
        Dim lines As String() = File.ReadAllLines(Path.Combine(dir, "Connection.dat"))
        ' Connection.dat holds one line per connection argument, in the order they were passed;
        ' the branch goes to Register.dat.
        Assert.Equal({"127.0.0.1,1433", "sa", "p@ss", "Store", "0"}, lines.Select(Function(l) ImExStore.modProcess.pc_Decryption(l)).ToArray())
        Assert.Equal("B001", ImExStore.modProcess.pc_Decryption(File.ReadAllLines(Path.Combine(dir, "Register.dat"))(0)))
    End Sub

End Class
