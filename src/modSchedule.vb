' Computes the next time a schedule should run from a cycle, a start date string and a time
' string. Once simply joins the two strings, while Daily, Weekly and Monthly step forward from the
' start by days or months until the first moment later than the current clock, Weekly also
' requiring a selected weekday. Each routine catches its own exceptions, so a failed parse or an
' exhausted search yields the minimum date rather than an error.
Imports System

Imports System.Security.Cryptography

Module modSchedule
    'all functions for schedules
    Public Enum ScheduleCycle_enum
        Once = 1
        Daily
        Weekly
        Monthly
    End Enum


    Public Function NextRunDate(ByVal MyCycle As ScheduleCycle_enum, ByVal MyStartDate As String, ByVal MyTime As String, ByVal Day_Sunday As Boolean, ByVal Day_Monday As Boolean, ByVal Day_Tuesday As Boolean, ByVal Day_Wednesday As Boolean, ByVal Day_Thursday As Boolean, ByVal Day_Friday As Boolean, ByVal Day_Saturday As Boolean) As DateTime
        'this funciton returns the next run date by cycle
        NextRunDate = #12:00:00 AM#

        Try
            ' A cycle outside 1 to 4 matches no Case and returns the initial midnight of the
            ' minimum date.
            Select Case MyCycle
                Case ScheduleCycle_enum.Once
                    ' No comparison with now is made here, so a start already in the past is
                    ' returned unchanged.
                    NextRunDate = CDate(MyStartDate & " " & MyTime)
                Case ScheduleCycle_enum.Daily
                    'add a day until it is > than now
                    NextRunDate = FindNextDay(CDate(MyStartDate), CDate(MyTime))
                Case ScheduleCycle_enum.Weekly
                    NextRunDate = FindNextWeekDay(CDate(MyStartDate), CDate(MyTime), Day_Sunday, Day_Monday, Day_Tuesday, Day_Wednesday, Day_Thursday, Day_Friday, Day_Saturday)
                Case ScheduleCycle_enum.Monthly
                    NextRunDate = FindNextMonthDay(CDate(MyStartDate), CDate(MyTime))
            End Select
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Function

    Private Function FindNextWeekDay(ByVal MyDate As Date, ByVal MyTime As Date, ByVal Day_Sunday As Boolean, ByVal Day_Monday As Boolean, ByVal Day_Tuesday As Boolean, ByVal Day_Wednesday As Boolean, ByVal Day_Thursday As Boolean, ByVal Day_Friday As Boolean, ByVal Day_Saturday As Boolean) As DateTime
        'gets the next run day, incrementally adds a day until it is bigger than now then retuns that date
        'must be set to run in the selected week day e.g, mon, tue
        Dim MyNextdate As DateTime
        Dim mydateTime As Date
        Dim iCount As Integer
        Try


            ' Both Dates are turned back into text and reparsed; a time-only Date prints as just
            ' its time and a midnight date as just its date, so the join reads as one date and
            ' time.
            mydateTime = CDate(MyDate & " " & MyTime)

            ' If no later day falls on a selected weekday within 10,000 days, for example when
            ' every flag is False, the loop ends and the result stays the minimum date.
            For iCount = 0 To 9999

                MyNextdate = DateAdd(DateInterval.Day, iCount, mydateTime)

                If MyNextdate > Now Then
                    If IsOnSelectedDay(MyNextdate, Day_Sunday, Day_Monday, Day_Tuesday, Day_Wednesday, Day_Thursday, Day_Friday, Day_Saturday) = True Then
                        FindNextWeekDay = MyNextdate
                        Exit For
                    End If
                End If

            Next
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Function

    Private Function IsOnSelectedDay(ByVal MyDate As DateTime, ByVal Day_Sunday As Boolean, ByVal Day_Monday As Boolean, ByVal Day_Tuesday As Boolean, ByVal Day_Wednesday As Boolean, ByVal Day_Thursday As Boolean, ByVal Day_Friday As Boolean, ByVal Day_Saturday As Boolean) As Boolean
        IsOnSelectedDay = False

        Try

            If MyDate.DayOfWeek = DayOfWeek.Sunday And Day_Sunday = True Then IsOnSelectedDay = True
            If MyDate.DayOfWeek = DayOfWeek.Monday And Day_Monday = True Then IsOnSelectedDay = True
            If MyDate.DayOfWeek = DayOfWeek.Tuesday And Day_Tuesday = True Then IsOnSelectedDay = True
            If MyDate.DayOfWeek = DayOfWeek.Wednesday And Day_Wednesday = True Then IsOnSelectedDay = True
            If MyDate.DayOfWeek = DayOfWeek.Thursday And Day_Thursday = True Then IsOnSelectedDay = True
            If MyDate.DayOfWeek = DayOfWeek.Friday And Day_Friday = True Then IsOnSelectedDay = True
            If MyDate.DayOfWeek = DayOfWeek.Saturday And Day_Saturday = True Then IsOnSelectedDay = True

        Catch ex As Exception
            Debug.Print(ex.Message)
            IsOnSelectedDay = False
        End Try
    End Function

    Private Function FindNextDay(ByVal MyDate As Date, ByVal MyTime As Date) As DateTime
        'gets the next run day, incrementally adds a day until it is bigger than now then retuns that date
        Dim MyNextdate As DateTime
        Dim mydateTime As Date
        Dim iCount As Integer

        Try
            mydateTime = CDate(MyDate & " " & MyTime)

            ' Up to 100,000 days, about 273 years, are tried past the start; a start further back
            ' leaves the minimum date.
            For iCount = 0 To 99999
                MyNextdate = DateAdd(DateInterval.Day, iCount, mydateTime)

                If MyNextdate > Now Then
                    FindNextDay = MyNextdate
                    Exit For
                End If

            Next
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Function
    Private Function FindNextMonthDay(ByVal MyDate As Date, ByVal MyTime As Date) As DateTime
        'gets the next run day, incrementally adds a month until it is bigger than now then retuns that date
        Dim MyNextdate As DateTime
        Dim mydateTime As Date
        Dim iCount As Integer

        Try
            mydateTime = CDate(MyDate & " " & MyTime)

            For iCount = 0 To 9999
                ' Each step adds iCount months to the original date, and DateAdd clamps to the
                ' month's last day, so a start on the 31st gives the 30th in April but the 31st
                ' again in May.
                MyNextdate = DateAdd(DateInterval.Month, iCount, mydateTime)

                If MyNextdate > Now Then
                    FindNextMonthDay = MyNextdate
                    Exit For
                End If

            Next
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Function



End Module
