Imports System.Reflection

''' <summary>
''' Runs Form1 as the program does: its default instance, shown, with the ASCOM profile in a fresh
''' application-data folder. Message boxes that the code raises are answered and their texts kept.
''' </summary>
Module Window

    Public ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' A new default instance of Form1, shown, over an empty profile folder.
    ''' </summary>
    Public Function Fresh() As Form1
        Dim folder As String = Path.Combine(Path.GetTempPath(), "pelmeno-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", folder)
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not TypeOf open Is Form1 Then open.Dispose()
        Next
        If Global.PelmeNo.My.MyProject.Forms.Form1 IsNot Nothing Then
            Reflect(Global.PelmeNo.My.MyProject.Forms.Form1, "reallyclosing", True)
            Answering(Sub() Global.PelmeNo.My.MyProject.Forms.Form1.Close())
            Global.PelmeNo.My.MyProject.Forms.Form1 = Nothing
        End If
        Messages.Clear()
        Dim f As Form1 = Global.PelmeNo.My.MyProject.Forms.Form1
        Answering(Sub() f.Show())
        Return f
    End Function

    ''' <summary>
    ''' A fresh window showing its Settings tab, whose buttons then answer clicks.
    ''' </summary>
    Public Function SettingsTab() As Form1
        SettingsTab = Fresh()
        SettingsTab.TabControlEX1.SelectedTab = SettingsTab.TabPageEX4
    End Function

    ''' <summary>
    ''' Runs an action, closing each message box it shows and keeping its text in Messages.
    ''' </summary>
    Public Sub Answering(ByVal action As Action)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each open As Form In Application.OpenForms
                                   If open.GetType().Name = "MessageBoxForm" Then
                                       Messages.Add(CStr(Reflect(open, "msgbox_text")))
                                       open.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            t.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Calls a private method of an object, reads a property, or reads or sets a private field.
    ''' </summary>
    Public Function Reflect(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim type As Type = target.GetType()
        While type IsNot Nothing
            Dim method As MethodInfo = type.GetMethod(name, flags)
            If method IsNot Nothing Then Return method.Invoke(target, args)
            Dim prop As PropertyInfo = type.GetProperty(name, flags)
            If prop IsNot Nothing Then Return prop.GetValue(target)
            Dim field As FieldInfo = type.GetField(name, flags)
            If field IsNot Nothing Then
                If args.Length = 0 Then Return field.GetValue(target)
                field.SetValue(target, args(0))
                Return Nothing
            End If
            type = type.BaseType
        End While
        Throw New MissingMemberException(target.GetType().Name, name)
    End Function

    ''' <summary>
    ''' A value of the driver's profile, as the program stored it.
    ''' </summary>
    Private Const DriverID As String = "ASCOM.PelmeNoDeluxe.SafetyMonitor"
    Private ReadOnly Profile As New ASCOM.Helper.Profile With {.DeviceTypeV = "SafetyMonitor"}

    Public Function Stored(ByVal name As String) As String
        Return Profile.GetValue(DriverID, name)
    End Function

    ''' <summary>
    ''' Writes a value of the driver's profile, as the Settings tab does.
    ''' </summary>
    Public Sub Store(ByVal name As String, ByVal value As String)
        Profile.WriteValue(DriverID, name, value)
    End Sub

    ''' <summary>
    ''' The open window of a type, or Nothing.
    ''' </summary>
    Public Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function
End Module
