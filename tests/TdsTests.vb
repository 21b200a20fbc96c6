''' <summary>
''' The SQL Server stand-in (stubs/TdsServer) through System.Data.SqlClient. Needs the stack running:
''' stubs/TdsServer/db.sh start. Works in the scratch database tdstest.
''' </summary>
Public Class TdsTests
    ''' <summary>
    ''' Placeholder {0} takes the database name and {1} the password, so one template serves both
    ''' the scratch database and master.
    ''' </summary>
    Private Const Polaczenie As String = "Data Source=127.0.0.1;Initial Catalog={0};User Id=sa;Password={1};"

    ''' <summary>
    ''' Returns a connection that is already open, which the caller must dispose; a refused login
    ''' throws from Open, so no connection is returned.
    ''' </summary>
    Private Shared Function Otworz(Optional baza As String = "tdstest", Optional haslo As String = "Torravan1!") As SqlConnection
        Dim cn As New SqlConnection(String.Format(Polaczenie, baza, haslo))
        cn.Open()
        Return cn
    End Function

    ''' <summary>
    ''' The text may hold several semicolon-separated statements, which go to the server as one
    ''' batch; the affected-row count is discarded.
    ''' </summary>
    Private Shared Sub Wykonaj(cn As SqlConnection, sql As String)
        Using cmd As New SqlCommand(sql, cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Connects to master because tdstest may not exist yet; the IF NOT EXISTS clause lets every
    ''' test call this first without failing on a second run.
    ''' </summary>
    Private Shared Sub Przygotuj()
        Using cn = Otworz("master")
            Wykonaj(cn, "CREATE DATABASE IF NOT EXISTS tdstest")
        End Using
    End Sub

    <Fact>
    Public Sub ProcedureGivesResultSetOutputAndReturnValue()
        Przygotuj()
        Using cn = Otworz()
            ' Dropping before creating gives each run the same two rows, whatever an earlier run
            ' left behind.
            Wykonaj(cn, "DROP TABLE IF EXISTS towar; DROP PROCEDURE IF EXISTS SH_TestTowar;" &
                    "CREATE TABLE towar (id INT, cena DECIMAL(12,2), data_dod DATETIME, aktywny BOOLEAN, nazwa VARCHAR(50));" &
                    "INSERT INTO towar VALUES (1, 12.50, '2024-05-06 07:08:09', TRUE, 'Śruba'), (2, 3.10, '2023-01-02 00:00:00', FALSE, 'Nakrętka')")
            ' With id_min = 1 both rows qualify, so suma = 12.50 + 3.10 = 15.60, the SELECT
            ' returns two rows, and RETURN_VALUE is set to 7.
            Wykonaj(cn, "CREATE PROCEDURE SH_TestTowar(id_min INT, nazwa_dop VARCHAR(50), OUT suma DECIMAL(12,2), OUT RETURN_VALUE INT) " &
                    "BEGIN SELECT SUM(cena) INTO suma FROM towar WHERE id >= id_min; " &
                    "SELECT id, cena, data_dod, aktywny, CONCAT(nazwa, nazwa_dop) AS nazwa FROM towar WHERE id >= id_min ORDER BY id; " &
                    "SET RETURN_VALUE = 7; END")

            ' The StoredProcedure command type makes the client call the procedure by name and
            ' bind the parameters by their names.
            Dim cmd As New SqlCommand("SH_TestTowar", cn) With {.CommandType = CommandType.StoredProcedure}
            cmd.Parameters.Add("@id_min", SqlDbType.Int).Value = 1
            cmd.Parameters.Add("@nazwa_dop", SqlDbType.VarChar, 50).Value = " żółta"
            ' Output values are only read after Fill has consumed the result set.
            Dim suma = cmd.Parameters.Add("@suma", SqlDbType.Decimal, 12)
            suma.Direction = ParameterDirection.Output
            ' A ReturnValue parameter needs no name; it receives the procedure's return value, 7
            ' here.
            Dim wynik As New SqlParameter With {.Direction = ParameterDirection.ReturnValue}
            cmd.Parameters.Add(wynik)
            Dim tabela As New DataTable
            Using adapter As New SqlDataAdapter(cmd)
                adapter.Fill(tabela)
            End Using

            Assert.Equal(2, tabela.Rows.Count)
            ' These checks confirm that each SQL column type arrives as the matching .NET type,
            ' not as a string.
            Assert.Equal(GetType(Integer), tabela.Columns("id").DataType)
            Assert.Equal(GetType(Decimal), tabela.Columns("cena").DataType)
            Assert.Equal(GetType(DateTime), tabela.Columns("data_dod").DataType)
            Assert.Equal(GetType(Boolean), tabela.Columns("aktywny").DataType)
            Assert.Equal(GetType(String), tabela.Columns("nazwa").DataType)
            Assert.Equal(12.5D, CDec(tabela.Rows(0)("cena")))
            Assert.Equal(New DateTime(2024, 5, 6, 7, 8, 9), tabela.Rows(0)("data_dod"))
            Assert.Equal(True, tabela.Rows(0)("aktywny"))
            ' CONCAT of 'Śruba' and ' żółta' shows that non-ASCII characters survive both as a
            ' parameter and in a result column.
            Assert.Equal("Śruba żółta", tabela.Rows(0)("nazwa"))
            Assert.Equal(15.6D, CDec(suma.Value))
            Assert.Equal(7, wynik.Value)
        End Using
    End Sub

    <Fact>
    Public Sub BatchGivesRowCountAndResultSet()
        Przygotuj()
        Using cn = Otworz()
            Wykonaj(cn, "DROP TABLE IF EXISTS liczby; CREATE TABLE liczby (x INT, d DATE)")
            Using cmd As New SqlCommand("INSERT INTO liczby VALUES (1, '2024-03-01'), (2, '2024-03-02'), (3, '2024-03-03')", cn)
                ' A single INSERT with three value rows reports 3 affected rows.
                Assert.Equal(3, cmd.ExecuteNonQuery())
            End Using
            ' A text command with a parameter goes as sp_executesql.
            Using cmd As New SqlCommand("UPDATE liczby SET x = @x WHERE x = 1", cn)
                cmd.Parameters.Add(New SqlParameter("@x", 10))
                Assert.Equal(1, cmd.ExecuteNonQuery())
            End Using
            ' Three-part names must resolve to tdstest. The rows are now 10, 2 and 3, so x < 10
            ' raises 2 and 3 to 3 and 4. Style 104 formats dates as dd.mm.yyyy, giving 3
            ' 02.03.2024, 4 03.03.2024, 10 01.03.2024.
            Using cmd As New SqlCommand("UPDATE [tdstest].[dbo].[liczby] SET x = x + 1 WHERE x < 10; " &
                                        "SELECT x, CONVERT(char(10),d,104) AS dzien FROM tdstest.dbo.liczby ORDER BY x", cn)
                Dim wiersze As New List(Of String)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        wiersze.Add(r.GetInt32(0) & " " & r.GetString(1))
                    End While
                    ' RecordsAffected is read after Close so that it counts the UPDATE's two rows.
                    r.Close()
                    Assert.Equal(2, r.RecordsAffected)
                End Using
                Assert.Equal({"3 02.03.2024", "4 03.03.2024", "10 01.03.2024"}, wiersze.ToArray())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordIsLoginFailed18456()
        ' Dispose is never reached, because Open throws first; 18456 is SQL Server's login-failed
        ' error number.
        Dim ex = Assert.Throws(Of SqlException)(Sub() Otworz("master", "zle-haslo").Dispose())
        Assert.Equal(18456, ex.Number)
    End Sub
End Class
