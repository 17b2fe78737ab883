' Stand-in for the CAD program that loads the plug-ins (GrxCAD, ZwCAD or AutoCAD): it loads a plug-in
' assembly, calls Initialize on its IExtensionApplication class, then runs the method whose
' CommandMethod name is typed at its prompt, until an empty line or the end of input.
Imports System.Reflection

Public Module Host
    Private ReadOnly Commands As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Instances As New Dictionary(Of Type, Object)

    Sub Main(args As String())
        Load(args(0))
        Do
            Console.Write("Comando: ")
            Dim line As String = Console.ReadLine()
            If String.IsNullOrWhiteSpace(line) Then Exit Do
            If Not Run(line.Trim()) Then Console.WriteLine("Comando desconhecido: " & line)
        Loop
    End Sub

    ''' <summary>
    ''' Loads a plug-in assembly: Initialize of each IExtensionApplication class, then its commands.
    ''' </summary>
    Public Sub Load(path As String)
        For Each t As Type In Assembly.LoadFrom(path).GetTypes()
            Dim ext As Type = t.GetInterface("IExtensionApplication")
            If ext IsNot Nothing Then ext.GetMethod("Initialize").Invoke(Instance(t), Nothing)
            For Each m As MethodInfo In t.GetMethods()
                For Each a As CustomAttributeData In m.GetCustomAttributesData()
                    If a.AttributeType.Name = "CommandMethodAttribute" Then Commands(a.ConstructorArguments(0).Value) = m
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs a loaded command; False when no command has that name.
    ''' </summary>
    Public Function Run(name As String) As Boolean
        Dim m As MethodInfo = Nothing
        If Not Commands.TryGetValue(name, m) Then Return False
        m.Invoke(If(m.IsStatic, Nothing, Instance(m.DeclaringType)), Nothing)
        Return True
    End Function

    ' One object of each plug-in class, as the CAD keeps for the open drawing.
    Private Function Instance(t As Type) As Object
        If Not Instances.ContainsKey(t) Then Instances(t) = Activator.CreateInstance(t, True)
        Return Instances(t)
    End Function
End Module
