' Stand-in for the CAD host program, not the host: it opens the drawing file named on its command
' line with the stand-in API's reader, loads BRIVERIA.dll as the host loads a plug-in, and runs the
' commands typed at its "Command:" prompt. The commands' own prompts read the same standard input;
' the end of input ends it.
Imports System.IO
Imports System.Reflection
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime

Public Module Host
    Public Sub Main(args As String())
        Application.DocumentManager.Open(args(0))
        Dim plugin As Assembly = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BRIVERIA.dll"))
        Do
            Console.Write(vbLf & "Command: ")
            Dim name As String = Console.ReadLine()
            If name Is Nothing Then Exit Do
            If name.Trim() <> "" Then RunCommand(plugin, name.Trim())
        Loop
    End Sub

    ''' <summary>
    ''' Runs a command as the host does: finds the method marked with its CommandMethod name, creates
    ''' an instance of its class and calls it; then prints the MText that the drawing gained.
    ''' </summary>
    Public Sub RunCommand(plugin As Assembly, name As String)
        Dim command As MethodInfo = plugin.GetTypes().SelectMany(Function(t) t.GetMethods()).FirstOrDefault(
            Function(m) m.GetCustomAttributes(Of CommandMethodAttribute)().Any(Function(a) String.Equals(a.GlobalName, name, StringComparison.OrdinalIgnoreCase)))
        If command Is Nothing Then
            Console.WriteLine("Unknown command """ & name & """.")
            Return
        End If
        Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database
        Dim space As BlockTableRecord = CType(db.CurrentSpaceId.GetObject(OpenMode.ForRead), BlockTableRecord)
        Dim before As Integer = space.Count()
        command.Invoke(If(command.IsStatic, Nothing, Activator.CreateInstance(command.DeclaringType)), Nothing)
        For Each text As MText In space.Skip(before).Select(Function(id) id.GetObject(OpenMode.ForRead)).OfType(Of MText)()
            Dim style As String = CType(text.TextStyleId.GetObject(OpenMode.ForRead), TextStyleTableRecord).Name
            Console.WriteLine(vbLf & "MText added: layer " & text.Layer & ", style " & style &
                If(text.Annotative = AnnotativeStates.True, ", annotative", ", height " & text.TextHeight) &
                ", at " & text.Location.X & "," & text.Location.Y & "," & text.Location.Z)
            Console.WriteLine(text.Contents)
        Next
    End Sub
End Module
