' Converts date strings between three text forms: dd/MM/yyyy, yyyy-MM-dd for the database, and a
' cheque form of day, three-letter month and two-digit year. It also formats today's date and
' looks up whether a year and month are locked in CS_YEARMONTH_LOCK, through the connection string
' from Configuration. Each converter splits on one separator and reorders the pieces without
' checking them. An empty input returns an empty string at once. A parse error shows a message box
' and returns an empty string.
Imports System.Data.SqlClient

Module DateFunction

    ''' <summary>
    ''' Splitting 28/02/2006 on "/" gives 28, 02, 2006, which are joined in reverse as 2006-02-28.
    ''' Parts are not padded, so 1/2/2006 becomes 2006-2-1. Fewer than three parts raise an index
    ''' error, which is caught.
    ''' </summary>
    Public Function ThDate2DBDate(ByVal ThDate As String) As String
        If ThDate = "" Then
            ThDate2DBDate = ""
            Exit Function
        End If

        Dim thdateDetail() As String
        ThDate2DBDate = ""
        Try
            thdateDetail = ThDate.Split("/") ' 28/02/2006
            ThDate2DBDate = thdateDetail(2) & "-" & thdateDetail(1) & "-" & thdateDetail(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reverses ThDate2DBDate: the three dash-separated parts are joined in reverse order with "/".
    ''' Anything after the day stays attached to the day part.
    ''' </summary>
    Public Function DBDate2ThDate(ByVal DBDate As String) As String
        If DBDate = "" Then
            DBDate2ThDate = ""
            Exit Function
        End If
        Dim dbdateDetail() As String
        DBDate2ThDate = ""
        Try
            dbdateDetail = DBDate.Split("-") ' 2006-02-28
            DBDate2ThDate = dbdateDetail(2) & "/" & dbdateDetail(1) & "/" & dbdateDetail(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Day and month are zero-padded to two digits and the year is written in full, so the result
    ''' matches the dd/MM/yyyy form that ThDate2DBDate accepts.
    ''' </summary>
    Public Function THDateNow() As String

        Dim sADate As String = DateTime.Now.Day.ToString("00") & "/" & _
                               DateTime.Now.Month.ToString("00") & "/" & _
                               DateTime.Now.Year.ToString()
        THDateNow = sADate
    End Function

    ''' <summary>
    ''' Year and Month go to the query as string parameters. The result is True only when a matching
    ''' row exists and its LOCK_FLAG is exactly "*". No row, any other flag, or a connection or
    ''' query error all give False.
    ''' </summary>
    Public Function IsYearMonthLocked(ByVal Year As String, ByVal Month As String) As Boolean
        Dim bFlag As Boolean = False
        Dim theConnection As New SqlConnection(GetSqlConnString)
        Try
            theConnection.Open()
            Dim theCommand As SqlCommand = theConnection.CreateCommand
            theCommand.CommandText = "select LOCK_FLAG from CS_YEARMONTH_LOCK where LOCK_YEAR = @LOCK_YEAR and LOCK_MONTH = @LOCK_MONTH"
            theCommand.Parameters.AddWithValue("@LOCK_YEAR", Year)
            theCommand.Parameters.AddWithValue("@LOCK_MONTH", Month)
            Dim theDataReader As SqlDataReader = theCommand.ExecuteReader
            ' Only the first returned row is checked.
            If theDataReader.Read Then
                If theDataReader("LOCK_FLAG").ToString = "*" Then bFlag = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection closes here on success and on error alike.
            theConnection.Close()
        End Try
        Return bFlag
    End Function

    Public Function ThDate2ChequeDate(ByVal ThDate As String) As String
        If ThDate = "" Then
            ThDate2ChequeDate = ""
            Exit Function
        End If

        Dim thdateDetail() As String
        ThDate2ChequeDate = ""
        Dim sMonth As String
        Try
            thdateDetail = ThDate.Split("/") ' 28/02/2006
            sMonth = ""
            ' Only two-digit months from "01" to "12" match. Any other value leaves sMonth empty,
            ' so the result has an empty month between two spaces.
            Select Case thdateDetail(1)
                Case "01"
                    sMonth = "JAN'"
                Case "02"
                    sMonth = "FEB'"
                Case "03"
                    sMonth = "MAR'"
                Case "04"
                    sMonth = "APR'"
                Case "05"
                    sMonth = "MAY"
                Case "06"
                    sMonth = "JUN'"
                Case "07"
                    sMonth = "JUL'"
                Case "08"
                    sMonth = "AUG'"
                Case "09"
                    sMonth = "SEP'"
                Case "10"
                    sMonth = "OCT'"
                Case "11"
                    sMonth = "NOV'"
                Case "12"
                    sMonth = "DEC'"
            End Select
            ' The last two year digits are taken, so year 2006 becomes 06 and 28/02/2006 yields
            ' "28 FEB' 06". A year shorter than four characters throws, and an empty string is
            ' returned.
            ThDate2ChequeDate = thdateDetail(0) & " " & sMonth & " " & thdateDetail(2).Substring(2, 2)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function ChequeDate2DBDate(ByVal ChequeDate As String) As String
        If ChequeDate = "" Then
            ChequeDate2DBDate = ""
            Exit Function
        End If

        Dim chequeDateDetail() As String
        ChequeDate2DBDate = ""
        Dim sMonth As String
        Try
            chequeDateDetail = ChequeDate.Split(" ") ' DD MMM YY
            sMonth = ""
            ' Tokens are split on single spaces, and month names match exactly and
            ' case-sensitively. An unknown name leaves the month empty, giving a result such as
            ' 06--28.
            Select Case chequeDateDetail(1)
                Case "JAN"
                    sMonth = "01"
                Case "FEB"
                    sMonth = "02"
                Case "MAR"
                    sMonth = "03"
                Case "APR"
                    sMonth = "04"
                Case "MAY"
                    sMonth = "05"
                Case "JUN"
                    sMonth = "06"
                Case "JUL"
                    sMonth = "07"
                Case "AUG"
                    sMonth = "08"
                Case "SEP"
                    sMonth = "09"
                Case "OCT"
                    sMonth = "10"
                Case "NOV"
                    sMonth = "11"
                Case "DEC"
                    sMonth = "12"
            End Select
            ' The year is copied as given with no century added, so "28 FEB 06" becomes 06-02-28.
            ChequeDate2DBDate = chequeDateDetail(2) & "-" & sMonth & "-" & chequeDateDetail(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function ChequeDate2ThDate(ByVal ChequeDate As String) As String
        If ChequeDate = "" Then
            ChequeDate2ThDate = ""
            Exit Function
        End If

        Dim chequeDateDetail() As String
        ChequeDate2ThDate = ""
        Dim sMonth As String
        Try
            chequeDateDetail = ChequeDate.Split(" ") ' DD MMM YY
            sMonth = ""
            Select Case chequeDateDetail(1)
                Case "JAN"
                    sMonth = "01"
                Case "FEB"
                    sMonth = "02"
                Case "MAR"
                    sMonth = "03"
                Case "APR"
                    sMonth = "04"
                Case "MAY"
                    sMonth = "05"
                Case "JUN"
                    sMonth = "06"
                Case "JUL"
                    sMonth = "07"
                Case "AUG"
                    sMonth = "08"
                Case "SEP"
                    sMonth = "09"
                Case "OCT"
                    sMonth = "10"
                Case "NOV"
                    sMonth = "11"
                Case "DEC"
                    sMonth = "12"
            End Select
            ' The fixed "20" prefix turns a two-digit year into a four-digit one, so "28 FEB 06"
            ' becomes 28/02/2006.
            ChequeDate2ThDate = chequeDateDetail(0) & "/" & sMonth & "/20" & chequeDateDetail(2)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Module
