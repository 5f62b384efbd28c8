<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs a step of the form and closes each message box it opens, giving back their texts
Module Boxes

    Function Shown(ByVal act As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        act()
        t.Dispose()
        Return texts
    End Function

End Module

' Starts each test with no earlier sign-up in the registry and, when served, the services stand-in
' where the program's App.config points the proxies; leaves the registry key as the test found it
Public MustInherit Class SignUpTestBase
    Implements IDisposable

    Private Const Key As String = "WELTAREX_Index_Service"
    Private found As Boolean = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Key) IsNot Nothing
    Private saved As Object() = {Stored("UN"), Stored("PW")}
    Protected Service As WeltarexServices.StandIn

    ' libgdiplus opens and closes the display as it starts, and Xvfb may drop a connection
    ' opened right after that: Windows Forms opens its own only after a pause
    Shared Sub New()
        Dim startGdiPlus As New Drawing.Bitmap(1, 1)
        Threading.Thread.Sleep(200)
    End Sub

    Protected Sub New(ByVal served As Boolean)
        Store("UN", Nothing)
        Store("PW", Nothing)
        If served Then Service = StartStandIn(AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    Public Shared Function StartStandIn(ByVal folder As String) As WeltarexServices.StandIn
        Return New WeltarexServices.StandIn(New Uri(New com.weltarex.webservice.WELTAREX_Data_Service().Url).GetLeftPart(UriPartial.Authority) & "/", folder)
    End Function

    Public Shared Function Stored(ByVal name As String) As Object
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Key)
        Return If(k Is Nothing, Nothing, k.GetValue(name))
    End Function

    Public Shared Sub Store(ByVal name As String, ByVal value As Object)
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Key)
        If value Is Nothing Then k.DeleteValue(name, False) Else k.SetValue(name, value)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Service IsNot Nothing Then Service.Dispose()
        If found Then
            Store("UN", saved(0))
            Store("PW", saved(1))
        Else
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        End If
    End Sub

End Class
