Module Pump

    'Lets Windows Forms raise its events, as the program's message loop does, until Done or the seconds pass
    Function Until(Done As Func(Of Boolean), Optional Seconds As Double = 5) As Boolean
        Dim Limit As Date = Now.AddSeconds(Seconds)
        Do Until Done() OrElse Now > Limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Done()
    End Function

End Module
