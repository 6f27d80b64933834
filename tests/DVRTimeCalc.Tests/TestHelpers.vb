Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestHelpers

    ''' <summary>Puts every setting back to its default, as a later run with nothing stored would see it.</summary>
    Sub ResetSettings()
        My.Settings.Reset()
        My.Settings.isFirstRun = False
    End Sub

    ''' <summary>Shows a new Form1, which runs Form1_Load on the settings as they stand.</summary>
    Function ShowForm1() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    ''' <summary>Raises a control's event the way the control itself does, through its On… method.</summary>
    Sub Raise(ByVal target As Control, ByVal onMethod As String, ByVal args As EventArgs)
        target.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {args})
    End Sub

End Module
