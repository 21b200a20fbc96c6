Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Web

''' <summary>
''' Settings read through stored procedures and cached in shared fields, so every request in the
''' application sees the same values.
''' </summary>
Public Class Data
    Private Shared sCzyLinki As String
    ''' <summary>
    ''' Cached row counts. Zero means "not read yet", and ResetIlosciWierszy sets all four back to
    ''' zero so the next property read loads them again.
    ''' </summary>
    Private Shared ilWlista, ilWzest, ilWlistaAdm, ilWzestAdm As Decimal
    Public Shared serwer As String = OperacjeXml.Odczytaj("serwer")
    Public Shared baza As String = OperacjeXml.Odczytaj("bazasklep")
    Public Shared uzytkownik As String = "portemaster"
    Public Shared haslo As String = "CHANGE_ME_PASSWORD"
    Public Shared Sub ResetIlosciWierszy()
        ilWlista = 0
        ilWlistaAdm = 0
        ilWzestAdm = 0
        ilWzest = 0
    End Sub
    Public Shared ReadOnly Property ilWierszyListaUsr() As String
        Get
            ' IIf evaluates both arguments, so SqlOdczytIlosciWierszy runs on every read. The
            ' cached field is the value returned once it is nonzero.
            Dim ilosc As String = IIf(ilWlista = 0, SqlOdczytIlosciWierszy(9), ilWlista)
            Return ilosc
        End Get
    End Property
    Public Shared ReadOnly Property ilWierszyZestUsr() As String
        Get
            Dim ilosc As String = IIf(ilWzest = 0, SqlOdczytIlosciWierszy(10), ilWzest)
            Return ilosc
        End Get
    End Property
    Public Shared ReadOnly Property ilWierszyListaAdm() As String
        Get
            Dim ilosc As String = IIf(ilWlistaAdm = 0, SqlOdczytIlosciWierszy(11), ilWlistaAdm)
            Return ilosc
        End Get
    End Property
    Public Shared ReadOnly Property ilWierszyZestAdm() As String
        Get
            Dim ilosc As String = IIf(ilWzestAdm = 0, SqlOdczytIlosciWierszy(12), ilWzestAdm)
            Return ilosc
        End Get
    End Property
    Public Shared Property CzyLinki() As String
        Get
            ' If short-circuits, so only the first read calls SqlCzyLinki, which also fills
            ' sCzyLinki. Later reads use that cache until the setter replaces it.
            Dim czy As String = If(sCzyLinki Is Nothing, CStr(SqlCzyLinki()), sCzyLinki)
            Return czy
        End Get
        Set(ByVal czy As String)
            sCzyLinki = czy
        End Set
    End Property
    Private Shared Function SqlCzyLinki() As Decimal
        Dim br As Decimal
        Dim cn As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_CzyZawszeLinki", cn)
        cmd.CommandType = CommandType.StoredProcedure
        'ilosc rekordow
        Dim sqlPar As SqlParameter
        ' Output-only parameter. Its value is read after the connection has closed.
        sqlPar = New SqlParameter("@ilosc_pol", SqlDbType.Int, 12)
        sqlPar.Direction = ParameterDirection.Output
        cmd.Parameters.Add(sqlPar)
        Dim dt As New DataTable()
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
        sCzyLinki = sqlPar.Value
        br = sqlPar.Value
        Return br
    End Function
    ''' <summary>
    ''' Writes one configuration value through SH_UpdateKonfigurator. The cached counts are not
    ''' changed here; they change only after ResetIlosciWierszy forces a reload.
    ''' </summary>
    Private Shared Sub SqlZapiszIloscWierszy(ByVal idZapisu As Decimal, ByVal wartosc As String)
        Dim cn As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_UpdateKonfigurator", cn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim sqlP1 As New SqlParameter("@id_zapisu", SqlDbType.Decimal, 10)
        sqlP1.Value = idZapisu
        cmd.Parameters.Add(sqlP1)
        Dim sqlP2 As New SqlParameter("@wartosc", SqlDbType.VarChar, 50)
        sqlP2.Value = wartosc
        cmd.Parameters.Add(sqlP2)
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Loads every row returned by SH_SelectIloscWierszy and picks one by position, not by key.
    ''' </summary>
    Private Shared Function SqlOdczytIlosciWierszy(ByVal idZapisu As Integer) As Decimal
        Dim cn As SqlConnection = Conn
        Dim dk As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectIloscWierszy", cn)
        cmd.CommandType = CommandType.StoredProcedure
        dk.SelectCommand = cmd
        Dim ds As New DataTable
        Try
            cn.Open()
            dk.Fill(ds)
        Finally
            dk.Dispose()
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
        ' Ids 9 to 12 map to row index idZapisu - 9. For example, 11 reads row 2 into ilWlistaAdm.
        If idZapisu = 9 Then
            ilWlista = ds.Rows(idZapisu - 9)("WARTOSC")
        ElseIf idZapisu = 10 Then
            ilWzest = ds.Rows(idZapisu - 9)("WARTOSC")
        ElseIf idZapisu = 11 Then
            ilWlistaAdm = ds.Rows(idZapisu - 9)("WARTOSC")
        ElseIf idZapisu = 12 Then
            ilWzestAdm = ds.Rows(idZapisu - 9)("WARTOSC")
        End If

        ' Any other id still reads row idZapisu - 9 here, but nothing is cached for it.
        Return ds.Rows(idZapisu - 9)("WARTOSC")
    End Function
End Class
