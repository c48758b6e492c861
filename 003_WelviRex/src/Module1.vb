' Console exercises for ADO.NET: a menu printer, an in-memory table of picture files with size
' totals per extension, and an Employees table loaded through a data adapter. The module-level Ta
' is shared state, and both NewDataTable and DataTable replace it with a fresh table, so it holds
' whichever table was built last.
Imports System.Data.SqlClient
Imports System.IO
Module Module1

    'այս տիպի զիբիլները պետք կգան
    Private Cn As SqlConnection
    Private Dr As SqlDataReader
    Private Da As SqlDataAdapter
    Private Ta As DataTable
    Private Cmd As SqlCommand

    ''' <summary>
    ''' Only writes the menu text and reads no input; the letters skip J.
    ''' </summary>
    Sub ShowMenu()
        Console.WriteLine(New String("*"c, 64))
        Console.WriteLine("ADO.NET 2.0 Übungsbeispiele")
        Console.WriteLine(New String("*"c, 64))
        Console.WriteLine("A. Datensätze über DataReader abrufen")
        Console.WriteLine("B. ExecuteNonQuery ausführen")
        Console.WriteLine("C. ExecuteScalar ausführen")
        Console.WriteLine("D. Query mit Parameter abrufen")
        Console.WriteLine("E. Stored Procedure aufrufen")
        Console.WriteLine("F. DataTable über Datenadapter füllen")
        Console.WriteLine("G. DataTable über DataReader füllen")
        Console.WriteLine("H. Daten über DataTable aktualisieren")
        Console.WriteLine("I. DataSet mit zwei Tabellen und DataRelation anlegen")
        Console.WriteLine("K. Neue DataTable anlegen")
        Console.WriteLine("L. xxx")
        Console.WriteLine("M. SQL Server Function aufrufen")
        Console.WriteLine("Q. Ende")
        Console.WriteLine(New String("*"c, 64))
    End Sub

    Sub NewDataTable()

        ' Replaces any table already held in Ta, including one loaded by DataTable.
        Ta = New DataTable("Bilddateien")

        Ta.Columns.Add("Datei", GetType(String))
        Ta.Columns.Add("Groesse", GetType(Long))
        Ta.Columns.Add("Typ", GetType(String))

        Dim BildFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)

        ' GetFiles lists only the folder's top level, so subfolders are not counted; an empty
        ' folder yields no rows.
        Dim fis As FileInfo() = New DirectoryInfo(BildFolder).GetFiles()
        For Each fi As FileInfo In fis
            Dim row As DataRow = Ta.NewRow()
            row("Datei") = fi.Name
            row("Groesse") = fi.Length
            ' GetExtension keeps the leading dot, so "a.jpg" yields ".jpg", which is the exact
            ' form the Compute filters below expect.
            row("Typ") = System.IO.Path.GetExtension(fi.FullName)
            Ta.Rows.Add(row)
        Next

        For Each row As DataRow In Ta.Rows
            Console.WriteLine("Datei: {0} Groesse {1}", row("Datei"), row("Groesse"))
        Next

        ' Compute returns DBNull, not 0, when no row matches the filter, so it is mapped to 0
        ' before CLng.
        Dim BmpSum As Object = Ta.Compute("Sum(Groesse)", "Typ='.bmp'")
        Dim BmpTotalSize As Long = If(IsDBNull(BmpSum), 0, CLng(BmpSum))
        Dim JpgSum As Object = Ta.Compute("Sum(Groesse)", "Typ='.jpg'")
        Dim JpgTotalSize As Long = If(IsDBNull(JpgSum), 0, CLng(JpgSum))
        ' The n format adds group separators and two decimals, so 1234567 prints as 1,234,567.00
        ' under an en-US culture.
        Console.WriteLine("Groesse aller Bmp-Dateien: {0:n} Bytes", BmpTotalSize)
        Console.WriteLine("Groesse aller Jpg-Dateien: {0:n} Bytes", JpgTotalSize)

    End Sub

    Sub DataTable()
        sql = "Select * From Employees"
        ' The adapter opens and closes the connection itself during Fill.
        Da = New SqlDataAdapter(sql, CnStr)
        Ta = New DataTable("Mitarbeiter")
        ' The new table has no columns, so Fill creates them from the query's result schema.
        Da.Fill(Ta)

        Console.WriteLine("Anzahl Datensätze: {0}", Ta.Rows.Count)
        For Each Row As DataRow In Ta.Rows
            Console.WriteLine("{0} wohnt in {1}", Row.Item("LastName"), Row.Item("City"))
        Next

    End Sub

End Module
