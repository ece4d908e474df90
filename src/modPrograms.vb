''' <summary>
''' Numbers the schedule fields in the order of the blank XML record, Enabled 0 to Status 20, so
''' KeyID (19) indexes both list subitems and data columns.
''' </summary>
Module modPrograms

    Enum ScheduleList_Enum
        Enabled
        TaskName
        ProcessName
        Arguments
        NextRun
        LastRan
        ExePath
        Cycle
        DateOnly
        TimeOnly
        OnSundays
        OnMondays
        OnTuesdays
        OnWednesdays
        OnThursdays
        OnFridays
        OnSaturdays
        ReturnCode
        ReturnedText
        KeyID
        Status
    End Enum

End Module
