' Does what the capture host does: makes the setup and release scripts by ProgId, hands them setup
' and document data and calls them. The library is the IDM stand-in (stubs/IDMServer), started on
' its catalog with the store folder "store" in the current folder.
'   ExportHost setup SETUPFILE
'   ExportHost action SETUPFILE EVENT DATA1 [DATA2]
'   ExportHost release SETUPFILE DOCFOLDER...
Module ExportHost

    Function Main(ByVal args() As String) As Integer
        If args.Length < 2 Then
            Console.WriteLine("usage: ExportHost setup|action|release SETUPFILE ...")
            Return 2
        End If
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        ' The host loads the registered export assembly, so its ProgIds can be created.
        Reflection.Assembly.LoadFrom(Path.Combine(folder, "Galtarix.ImageServices.Export.Com.dll"))
        IDMServer.Start(Path.Combine(folder, "catalog.xml"), Path.GetFullPath("store"))

        Dim script As Object
        Select Case args(0)
            Case "setup", "action"
                script = CreateObject("Galtarix.ImageServices.Export.Setup.8")
                script.SetupData = New ReleaseSetupData(args(1))
                Console.WriteLine("OpenScript: " & script.OpenScript().ToString())
                If args(0) = "setup" Then
                    Console.WriteLine("RunUI: " & script.RunUI().ToString())
                Else
                    Dim actionId As KfxActionValue = CType([Enum].Parse(GetType(KfxActionValue), args(2)), KfxActionValue)
                    Console.WriteLine("ActionEvent: " & script.ActionEvent(actionId, args(3), If(args.Length > 4, args(4), "")).ToString())
                End If
                Console.WriteLine("CloseScript: " & script.CloseScript().ToString())
            Case "release"
                script = CreateObject("Galtarix.ImageServices.Export.8")
                Console.WriteLine("OpenScript: " & script.OpenScript().ToString())
                For Each documentFolder As String In args.Skip(2)
                    Dim data As New ReleaseData(args(1), documentFolder)
                    script.DocumentData = data
                    Console.WriteLine(documentFolder & ": ReleaseDoc " & script.ReleaseDoc().ToString())
                    For Each message As String In data.Messages
                        Console.WriteLine("  " & message)
                    Next
                Next
                Console.WriteLine("CloseScript: " & script.CloseScript().ToString())
            Case Else
                Console.WriteLine("unknown command " & args(0))
                Return 2
        End Select
        Return 0
    End Function

End Module
