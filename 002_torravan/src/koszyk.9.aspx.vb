' Partial page class koszyk that wraps single stored-procedure calls. Each method builds an
' SqlCommand on the connection from GlobalMod.Conn and fills its inputs from Session, the page's
' Param values and bazamag. It opens the connection just before ExecuteNonQuery and closes it in
' Finally, so it leaves the connection closed for the next call. Results come back through output
' parameters, and the numeric ones turn DBNull into 0. OdczytIdNiepotwKoszyka2 also writes a
' message into lInfo, and CzyPokazacRabat turns zero or unconvertible text into an empty string.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class koszyk
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Reply codes from the SMTP standard: 220 service ready, 250 requested action completed, 354
    ''' start mail input, 221 closing the connection.
    ''' </summary>
    Private Enum SMTPResponse As Int32 'enum with the responses I care about
        CONNECT_SUCCESS = 220
        GENERIC_SUCCESS = 250
        DATA_SUCCESS = 354
        QUIT_SUCCESS = 221
    End Enum

    
    Protected Function OdczytIdNiepotwKoszyka2(ByVal idUzytkownika As Decimal) As Decimal
        Dim myConnection As SqlConnection = CType(GlobalMod.Conn, SqlConnection)
        Dim myCommand As New SqlCommand("SH_SelectKoszykNiepotwUser2", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim parKoszyk As SqlParameter
        Dim parUsr As SqlParameter
        Dim parMag As SqlParameter
        Dim parKom As SqlParameter
        Dim parIdSesji As SqlParameter


        ' Session("idSesji") is passed to every procedure here except SH_UpdateKoszykIdSesji,
        ' which receives its session id as an argument.
        parIdSesji = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        parIdSesji.Value = HttpContext.Current.Session("idSesji")
        myCommand.Parameters.Add(parIdSesji)

        parUsr = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        parUsr.Value = idUzytkownika
        myCommand.Parameters.Add(parUsr)

        parKom = New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        parKom.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(parKom)

        parKoszyk = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        parKoszyk.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(parKoszyk)

        parMag = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        parMag.Value = HttpContext.Current.Session("Magazyn")
        myCommand.Parameters.Add(parMag)
        Try
            myConnection.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
            ' This runs in Finally after the connection is closed, so lInfo is updated even when
            ' ExecuteNonQuery throws. A DBNull message clears any earlier text.
            If IsDBNull(parKom.Value) Then
                lInfo.Text = ""
            Else
                Me.lInfo.Text = parKom.Value
            End If

        End Try

        If IsDBNull(parKoszyk.Value) Then
            Return 0
        Else
            Return parKoszyk.Value
        End If

    End Function

    Protected Sub UpdateKoszykIdSesji(ByVal idKoszyka As Decimal, ByVal idSesji As String)
        Dim myConnection As SqlConnection = CType(GlobalMod.Conn, SqlConnection)
        Dim myCommand As New SqlCommand("SH_UpdateKoszykIdSesji", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim parIdSesji As SqlParameter
        Dim parIdKoszyka As SqlParameter

        parIdKoszyka = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        parIdKoszyka.Value = idKoszyka
        myCommand.Parameters.Add(parIdKoszyka)

        parIdSesji = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        parIdSesji.Value = idSesji
        myCommand.Parameters.Add(parIdSesji)


        Try
            myConnection.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try

    End Sub

    Private Function IstniejeKoszyk() As Integer
        Dim myConnection As SqlConnection = CType(GlobalMod.Conn, SqlConnection)
        Dim myCommand As New SqlCommand("SH_IfIstniejeKoszyk", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim parIdKoszyka As SqlParameter
        Dim parIdSesji As SqlParameter

        parIdSesji = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        parIdSesji.Value = HttpContext.Current.Session("idSesji")
        myCommand.Parameters.Add(parIdSesji)

        parIdKoszyka = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        parIdKoszyka.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(parIdKoszyka)

        Try
            myConnection.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try

        If IsDBNull(parIdKoszyka.Value) Then
            Return 0
        Else
            Return parIdKoszyka.Value
        End If
    End Function

    ''' <summary>
    ''' Runs SH_InsertZamowienie for the current session with two values taken from Param. No output
    ''' is read, so the caller learns of a failure only through an exception.
    ''' </summary>
    Private Sub DodajZamowienie()
        Dim myConnection As SqlConnection = CType(GlobalMod.Conn, SqlConnection)
        Dim myCommand As New SqlCommand("SH_InsertZamowienie", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim parIdSesji As SqlParameter
        Dim parSuffixnrZam As SqlParameter
        Dim parCzyRezAuto As SqlParameter

        'param id_sesji
        parIdSesji = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        parIdSesji.Value = HttpContext.Current.Session("idSesji")
        myCommand.Parameters.Add(parIdSesji)

        'param sufix_nr_zam
        parSuffixnrZam = New SqlParameter("@sufix_nr_zam", SqlDbType.VarChar, 50)
        parSuffixnrZam.Value = Param(5)
        myCommand.Parameters.Add(parSuffixnrZam)

        'param czy_rez_auto
        parCzyRezAuto = New SqlParameter("@czy_rez_auto", SqlDbType.Char, 3)
        parCzyRezAuto.Value = Param(15)
        myCommand.Parameters.Add(parCzyRezAuto)

        ' Ninety seconds instead of the ADO.NET default of 30 gives this procedure more time
        ' before a SqlException is raised.
        myCommand.CommandTimeout = 90

        Try
            myConnection.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try
    End Sub

    Private Function ObslugaZamowienia() As Integer
        Dim myConnection As SqlConnection = CType(GlobalMod.Conn, SqlConnection)
        Dim myCommand As New SqlCommand("SH_ObslugaKlientaIZamowienia", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim parCzyKazdyKontr As SqlParameter
        Dim parIdKontrDetal As SqlParameter
        Dim parFlagaUser As SqlParameter
        Dim parBazaMag As SqlParameter
        Dim parIdSesji As SqlParameter
        Dim parIdFirma As SqlParameter
        Dim parIdUprawnDef As SqlParameter

        'param id_sesji
        parIdSesji = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        parIdSesji.Value = HttpContext.Current.Session("idSesji")
        myCommand.Parameters.Add(parIdSesji)

        'param id_kontr_detal
        parIdKontrDetal = New SqlParameter("@id_kontr_detal", SqlDbType.VarChar, 50)
        parIdKontrDetal.Value = Param(4)
        myCommand.Parameters.Add(parIdKontrDetal)

        'param baza_mag
        parBazaMag = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parBazaMag.Value = bazamag
        myCommand.Parameters.Add(parBazaMag)

        'param id_firmy_mag
        parIdFirma = New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 2)
        parIdFirma.Value = Param(11)
        myCommand.Parameters.Add(parIdFirma)

        'param flaga_user
        parFlagaUser = New SqlParameter("@flaga_user", SqlDbType.TinyInt, 2)
        parFlagaUser.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(parFlagaUser)

        'param czy_kazdy_kontr
        parCzyKazdyKontr = New SqlParameter("@czy_kazdy_kontr ", SqlDbType.VarChar, 3)
        parCzyKazdyKontr.Value = Param(40)
        myCommand.Parameters.Add(parCzyKazdyKontr)

        'param id_uprawnien_default
        parIdUprawnDef = New SqlParameter("@id_uprawnien_default ", SqlDbType.VarChar, 50)
        parIdUprawnDef.Value = Param(50)
        myCommand.Parameters.Add(parIdUprawnDef)

        ' Five minutes, the same as ExportZam. A call that runs longer raises a SqlException, and
        ' Finally still closes the connection.
        myCommand.CommandTimeout = 300

        Try
            myConnection.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try

        If IsDBNull(parFlagaUser.Value) Then
            Return 0
        Else
            Return parFlagaUser.Value
        End If

    End Function

    Private Function ExportZam() As String
        Dim myConnection As SqlConnection = CType(GlobalMod.Conn, SqlConnection)
        Dim myCommand As New SqlCommand("SH_ExportZamMag", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim parCzyKazdyKontr As SqlParameter
        Dim parIdKontrDetal As SqlParameter
        Dim pzam As SqlParameter
        Dim parBazaMag As SqlParameter
        Dim parIdSesji As SqlParameter
        Dim parIdFirma As SqlParameter

        'param id_sesji
        parIdSesji = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        parIdSesji.Value = HttpContext.Current.Session("idSesji")
        myCommand.Parameters.Add(parIdSesji)

        'param baza_mag
        parBazaMag = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parBazaMag.Value = bazamag
        myCommand.Parameters.Add(parBazaMag)

        'param id_firmy_mag
        parIdFirma = New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 2)
        parIdFirma.Value = Param(11)
        myCommand.Parameters.Add(parIdFirma)

        'param czy_kazdy_kontr
        parCzyKazdyKontr = New SqlParameter("@czy_kazdy_kontr", SqlDbType.VarChar, 3)
        parCzyKazdyKontr.Value = Param(40)
        myCommand.Parameters.Add(parCzyKazdyKontr)

        'param id_kontr_detal
        parIdKontrDetal = New SqlParameter("@id_kontr_detal", SqlDbType.VarChar, 50)
        parIdKontrDetal.Value = Param(4)
        myCommand.Parameters.Add(parIdKontrDetal)

        'param czy_zamowienia_bufor
        pzam = New SqlParameter("@czy_zamowienia_bufor", SqlDbType.VarChar, 50)
        pzam.Value = Param(52)
        myCommand.Parameters.Add(pzam)

        'param numer
        Dim resnr As SqlParameter
        resnr = New SqlParameter("@numer", SqlDbType.VarChar, 20)
        resnr.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(resnr)

        myCommand.CommandTimeout = 300

        Try
            myConnection.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try

        ' This line is reached only when ExecuteNonQuery did not throw, because an exception
        ' leaves the method after Finally.
        Return resnr.Value
    End Function

    ''' <summary>
    ''' Returns wart unchanged unless it converts to zero. A zero value, or text CDec cannot
    ''' convert, gives an empty string. For example "0" gives "", "15" gives "15", and "abc" makes
    ''' CDec throw and gives "".
    ''' </summary>
    Public Function CzyPokazacRabat(ByVal wart As String) As String

        Try
            ' CDec uses the current culture, so which decimal separator is accepted depends on the
            ' server's culture settings.
            If CDec(wart) = 0 Then
                Return ""
            Else
                Return wart
            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function

End Class
