' Example of GPSLib: DBHelper against the database that App.config's ConnStr names (the SQL Server
' stand-in at 127.0.0.1,14330), SQLChar, and a MobileUser with its IMEI numbers.
Module Program
    ''' <summary>
    ''' Later statements rely on the earlier ones: the table is dropped first so the example can be
    ''' rerun on the same database, and the second row's NULL Remark is there so the read loop below
    ''' takes its IsDBNull branch.
    ''' </summary>
    Sub Main()
        Dim db As New DBHelper
        db.ExecuteSQL("DROP TABLE IF EXISTS Device")
        db.ExecuteSQL("CREATE TABLE Device (DeviceID int, IMEI nvarchar(20), Speed float, Remark nvarchar(50))")
        db.ExecuteSQL("INSERT INTO Device (DeviceID, IMEI, Speed, Remark) VALUES (1, '356938035643809', 42.5, 'car')")
        db.ExecuteSQL("INSERT INTO Device (DeviceID, IMEI, Speed, Remark) VALUES (2, '356938035643817', 0, NULL)")

        Dim ds As DataSet = db.GetDataSet("SELECT DeviceID, IMEI, Speed, Remark FROM Device ORDER BY DeviceID")
        For Each row As DataRow In ds.Tables(0).Rows
            ' A NULL column comes back as DBNull.Value, which is why it is tested and printed as
            ' "(null)" rather than being joined into the line as it is.
            Console.WriteLine("Device " & row("DeviceID") & ": IMEI " & row("IMEI") & ", speed " & row("Speed") &
                              ", remark " & If(IsDBNull(row("Remark")), "(null)", row("Remark")))
        Next

        ' SQLChar trims outer spaces and doubles each single quote (the tests expect exactly
        ' that), so the result is printed inside quotes to show the trimmed edges.
        Console.WriteLine("SQLChar(""  O'Brien's car  "") = """ & db.SQLChar("  O'Brien's car  ") & """")

        Dim user As New MobileUser With {.UserID = "admin"}
        user.IMEI.Add("356938035643809")
        user.IMEI.Add("356938035643817")
        Console.WriteLine("MobileUser " & user.UserID & ": " & String.Join(", ", user.IMEI))
    End Sub
End Module
