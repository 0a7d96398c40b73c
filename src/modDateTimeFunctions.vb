Module modDateTimeFunctions

    ''' <summary>
    ''' Converts a time such as "9:05 PM" to four-digit 24-hour form. Spaces are removed and the
    ''' text is split on ':'; the hour comes from the first part, the minute from the first two
    ''' characters of the second, and a trailing "PM" on the last part adds 12 to hours below 12,
    ''' giving "2105" ("12:30 PM" stays "1230"). Empty input gives the current hour and minute,
    ''' and input without ':' fails and returns "".
    ''' </summary>
    Public Function ArmyTime(Optional ByVal strTime As String = "") As String
        'Mostly like AM, but no ':'. Military time (24 hour, ex: 21:00 [9 PM] -> 2100)
        Dim retval As String = ""
        Dim strHour As String
        Dim strMinute As String
        Dim strTempTime As Object

        Try
            If Len(strTime) = 0 Then
                retval = vb24Hour() & vbMinute()
            Else
                strTime = Replace(strTime, " ", "")
                strTempTime = Split(strTime, ":")
                strHour = strTempTime(0)
                strMinute = Left(strTempTime(1), 2)
                If Right(UCase(strTempTime(UBound(strTempTime))), 2) = "PM" And CInt(strHour) < 12 Then
                    strHour = CStr(CInt(strHour) + 12)
                End If
                If Len(strHour) = 1 Then
                    strHour = "0" & strHour
                End If
                If Len(strMinute) = 1 Then
                    strMinute = "0" & strMinute
                End If

                retval = strHour & strMinute
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred converting to army time.", "(Army Time Error)", Nothing)
        End Try

        Return retval

    End Function

    ''' <summary>
    ''' Converts four-digit 24-hour text to 12-hour form using its first two and last two
    ''' characters: "2100" becomes "9:00 PM", "1230" becomes "12:30 PM" and "0930" becomes
    ''' "9:30 AM". Empty input gives the current time with seconds, and non-numeric input returns "".
    ''' </summary>
    Public Function NormalTime(Optional ByVal strTime As String = "") As String
        'Mostly like AM, but with ':' and "AM" or "PM" appended (ex: 2100 -> 9:00 PM)
        Dim retval As String

        retval = ""
        If Len(strTime) = 0 Then
            retval = Format(Now, "hh:mm:ss tt")
        Else
            Try
                If CInt(Left(strTime, 2)) > 12 Then
                    strTime = CStr(CInt(Left(strTime, 2) - 12)) & ":" & Right(strTime, 2)
                    strTime += " PM"
                ElseIf CInt(Left(strTime, 2)) = 12 Then
                    strTime = "12:" & Right(strTime, 2) & " PM"
                Else
                    strTime = CStr(CInt(Left(strTime, 2))) & ":" & Right(strTime, 2)
                    strTime = LTrim(strTime) & " AM"
                End If

                retval = strTime
            Catch ex As Exception
                ErrorEvent(ex, "Failed to convert time to normal time.", "(Normal Time Error)", Nothing)
            End Try
        End If

        Return retval

    End Function

    ''' <summary>
    ''' Each helper formats one part of the current local time as text, two digits with a leading
    ''' zero, except vbYear, which returns the full year.
    ''' </summary>
    Public Function vbSecond() As String
        Return Format(Now, "ss")
    End Function
    Public Function vbMinute() As String
        Return Format(Now, "mm")
    End Function
    Public Function vb24Hour() As String
        Return Format(Now, "HH")
    End Function
    Public Function vb12Hour() As String
        Return Format(Now, "hh")
    End Function
    Public Function vbDay() As String
        Return Format(Now, "dd")
    End Function
    Public Function vbMonth() As String
        Return Format(Now, "MM")
    End Function
    Public Function vbYear() As String
        Return Year(Now)
    End Function

End Module
