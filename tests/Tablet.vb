Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The form touches the current directory and the environment of the whole process: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the form as the start does, against the sample tablet and device list in stubs/, with TEMP
''' in a folder of the tests' own.
''' </summary>
Module Tablet
    Public ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
    Public ReadOnly Folder As String = Path.Combine(Stubs, "tablet")
    Public ReadOnly Temp As String = Path.Combine(Path.GetTempPath(), "a500-tests")

    Public Function StartMain() As A500Manager.Main
        Directory.CreateDirectory(Temp)
        Environment.SetEnvironmentVariable("TEMP", Temp)
        Environment.SetEnvironmentVariable("A500_TABLET", Folder)
        Environment.SetEnvironmentVariable("PNP_DEVICES", Path.Combine(Stubs, "pnp-devices.txt"))
        Dim form As New A500Manager.Main
        form.Show()
        Return form
    End Function

    Public Property Mode As String
        Get
            Return File.ReadAllText(Path.Combine(Folder, "mode")).Trim()
        End Get
        Set(ByVal value As String)
            File.WriteAllText(Path.Combine(Folder, "mode"), value)
        End Set
    End Property

    ''' <summary>Clicks the button on its own tab page, as a user would.</summary>
    Public Sub Click(ByVal button As Button)
        CType(button.Parent.Parent, TabControl).SelectedTab = CType(button.Parent, TabPage)
        button.PerformClick()
    End Sub

    ''' <summary>Clicks the button and answers its question box, an open MessageBoxForm under Mono.</summary>
    Public Sub ClickAndAnswer(ByVal button As Button, ByVal answer As DialogResult)
        Dim answerer As New Timer With {.Interval = 200}
        AddHandler answerer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                If box IsNot Nothing Then
                    answerer.Stop()
                    box.DialogResult = answer
                End If
            End Sub
        answerer.Start()
        Click(button)
        answerer.Dispose()
    End Sub
End Module
