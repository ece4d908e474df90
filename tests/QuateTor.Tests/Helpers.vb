Imports System.IO
Imports System.Reflection
Imports System.Xml.Linq

''' <summary>
''' Writes Schedules.xml beside the exe, opens frmMain as the program does, and plays the user in
''' modal dialogs.
''' </summary>
Module Helpers
    Public ReadOnly XmlPath As String = CStr(GetType(frmMain).Assembly.GetType("QuateTor.modXML").GetField("msPathOfXMLFile", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)).Replace("\", "/")
    Private ReadOnly Fields As String() = [Enum].GetNames(GetType(ScheduleList_Enum))

    ''' <summary>A daily task that runs /bin/echo hello world, in the column order of the file.</summary>
    Public Function Task(key As String, name As String, Optional enabled As String = "Enabled", Optional nextRun As String = "2099-01-01 00:00:00") As String()
        Return {enabled, name, "echo", "hello world", nextRun, "", "/bin/echo", "D", "2020/01/01", "08:00:00", "True", "True", "True", "True", "True", "True", "True", "", "", key, ""}
    End Function

    Public Sub WriteTasks(ParamArray tasks As String()())
        Dim table As New XElement("Table", tasks.Select(Function(t) New XElement("Schedules", Fields.Select(Function(n, i) New XElement(n, t(i))))))
        table.Save(XmlPath)
    End Sub

    Public Function SavedTasks() As String()()
        Return XElement.Load(XmlPath).Elements("Schedules").Select(Function(r) Fields.Select(Function(n) If(r.Element(n)?.Value, "")).ToArray()).ToArray()
    End Function

    Public Function OpenMain() As frmMain
        Dim f As New frmMain
        f.Show()
        Return f
    End Function

    ''' <summary>Opens frmMain on a single task, A with key K1, and selects it.</summary>
    Public Function OpenMainWithOneTaskSelected() As frmMain
        WriteTasks(Task("K1", "A"))
        Dim f = OpenMain()
        f.ListView1.Items(0).Selected = True
        Return f
    End Function

    Public Function Column(f As frmMain, i As Integer) As String()
        Return f.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(i).Text).ToArray()
    End Function

    ''' <summary>One tick of frmMain's Timer1, raised through the timer's own event.</summary>
    Public Sub Tick(f As frmMain)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Timer1, {EventArgs.Empty})
    End Sub

    ''' <summary>Acts on the newest visible form of type T once its modal loop has started.</summary>
    Public Sub WhenShown(Of T As Form)(act As Action(Of T))
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim top = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible)
                                If TypeOf top Is T Then
                                    tm.Dispose()
                                    act(DirectCast(top, T))
                                End If
                            End Sub
        tm.Start()
    End Sub
End Module
