Imports System.Threading

' Drives the program under test: its own entry point, and the modal message boxes it opens.
Public Module Program

    ' Runs the program's entry point on a thread of its own (under Mono, message boxes on a thread
    ' whose run has returned return at once), hands the main window to act on that window's thread
    ' once it is open, and returns whether the run then returns within ten seconds.
    Public Function Run(ByVal act As Action(Of Form1)) As Boolean
        Dim earlier = Application.OpenForms.OfType(Of Form1)().ToList()
        Dim main As New Thread(Sub() GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        main.IsBackground = True
        main.SetApartmentState(ApartmentState.STA)
        main.Start()
        Dim form As Form1 = Nothing
        Assert.True(SpinWait.SpinUntil(Function()
                                           form = Application.OpenForms.OfType(Of Form1)().Except(earlier).FirstOrDefault()
                                           Return form IsNot Nothing AndAlso form.Visible
                                       End Function, 10000))
        form.Invoke(Sub() act(form))
        Return main.Join(10000)
    End Function

    ' Runs action and returns the captions of the message boxes that it opens, closing each one.
    Public Function Boxes(ByVal action As Action) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is Form1).ToList()
                                           captions.Add(box.Text)
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return captions
    End Function

End Module
