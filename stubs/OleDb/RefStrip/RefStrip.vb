' RefStrip: copies a reference System.Data.dll without the System.Data.OleDb namespace and
' without every member that names one of its types, so that projects compiled against the copy
' bind OleDbConnection & co. to the OleDb stand-in (stubs/OleDb) instead of the framework.
' Usage: RefStrip <System.Data.dll> <output.dll>
Imports System.IO
Imports System.Linq
Imports Mono.Cecil

Module RefStrip

    Private Const Ns As String = "System.Data.OleDb"

    Function Main(args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: RefStrip <System.Data.dll> <output.dll>")
            Return 2
        End If
        Dim asm = AssemblyDefinition.ReadAssembly(args(0))
        Dim m = asm.MainModule

        For Each t In m.Types.Where(Function(x) x.Namespace = Ns).ToList()
            m.Types.Remove(t)
        Next
        For Each e In m.ExportedTypes.Where(Function(x) x.Namespace = Ns).ToList()
            m.ExportedTypes.Remove(e)
        Next
        ' Types whose base or interfaces name a removed type go too, until nothing changes.
        Do While StripTypes(m.Types)
        Loop
        For Each t In AllTypes(m.Types)
            StripMembers(t)
        Next
        StripAttributes(asm.CustomAttributes)
        StripAttributes(m.CustomAttributes)

        ' Written beside the target and renamed over it, so parallel builds never see half a file.
        Dim tmp = args(1) & "." & Environment.ProcessId & ".tmp"
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(args(1))))
        asm.Write(tmp)
        asm.Dispose()
        File.Move(tmp, args(1), True)
        Return 0
    End Function

    Private Function AllTypes(types As IEnumerable(Of TypeDefinition)) As IEnumerable(Of TypeDefinition)
        Return types.SelectMany(Function(t) {t}.Concat(AllTypes(t.NestedTypes))).ToList()
    End Function

    Private Function StripTypes(types As Mono.Collections.Generic.Collection(Of TypeDefinition)) As Boolean
        Dim changed = False
        For Each t In types.ToList()
            If Uses(t.BaseType) OrElse t.Interfaces.Any(Function(i) Uses(i.InterfaceType)) Then
                types.Remove(t)
                changed = True
            ElseIf StripTypes(t.NestedTypes) Then
                changed = True
            End If
        Next
        Return changed
    End Function

    Private Sub StripMembers(t As TypeDefinition)
        For Each p In t.Properties.Where(Function(x) Uses(x.PropertyType) OrElse x.Parameters.Any(Function(a) Uses(a.ParameterType))).ToList()
            t.Properties.Remove(p)
            If p.GetMethod IsNot Nothing Then t.Methods.Remove(p.GetMethod)
            If p.SetMethod IsNot Nothing Then t.Methods.Remove(p.SetMethod)
        Next
        For Each e In t.Events.Where(Function(x) Uses(x.EventType)).ToList()
            t.Events.Remove(e)
            If e.AddMethod IsNot Nothing Then t.Methods.Remove(e.AddMethod)
            If e.RemoveMethod IsNot Nothing Then t.Methods.Remove(e.RemoveMethod)
        Next
        For Each f In t.Fields.Where(Function(x) Uses(x.FieldType)).ToList()
            t.Fields.Remove(f)
        Next
        For Each md In t.Methods.Where(Function(x) Uses(x.ReturnType) OrElse x.Parameters.Any(Function(a) Uses(a.ParameterType)) OrElse
                                                  x.Overrides.Any(Function(o) Uses(o.DeclaringType))).ToList()
            t.Methods.Remove(md)
        Next
        StripAttributes(t.CustomAttributes)
        For Each md In t.Methods
            StripAttributes(md.CustomAttributes)
        Next
        For Each p In t.Properties
            StripAttributes(p.CustomAttributes)
        Next
    End Sub

    Private Sub StripAttributes(attrs As Mono.Collections.Generic.Collection(Of CustomAttribute))
        For Each a In attrs.Where(Function(x) Uses(x.AttributeType) OrElse
                                       x.ConstructorArguments.Any(Function(c) TypeOf c.Value Is TypeReference AndAlso Uses(DirectCast(c.Value, TypeReference)))).ToList()
            attrs.Remove(a)
        Next
    End Sub

    ' True when the type, or any type it is built from (array, generic argument, ByRef), lies in
    ' System.Data.OleDb.
    Private Function Uses(tr As TypeReference) As Boolean
        If tr Is Nothing Then Return False
        If TypeOf tr Is GenericInstanceType Then
            Dim g = DirectCast(tr, GenericInstanceType)
            If g.GenericArguments.Any(AddressOf Uses) Then Return True
        End If
        If TypeOf tr Is TypeSpecification Then Return Uses(DirectCast(tr, TypeSpecification).ElementType)
        Dim top = tr
        Do While top.DeclaringType IsNot Nothing
            top = top.DeclaringType
        Loop
        Return top.Namespace = Ns
    End Function

End Module
