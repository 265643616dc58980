' Stand-in for System.Activities (see Activity.vb): reads a workflow's XAML into activities.
' Object elements become instances, attributes and property elements set properties, "[text]"
' becomes a Visual Basic expression owned by the root's compiled class, other text a literal.
' "{PropertyReference Name}" hands a delegate property of the root to the activity inside it.
Imports System.Collections
Imports System.ComponentModel
Imports System.Reflection
Imports System.Xml.Linq
Imports Microsoft.VisualBasic.Activities

Namespace Global.System.Activities.XamlIntegration

    Friend NotInheritable Class XamlActivityLoader
        Private Const ActivitiesNamespace As String = "http://schemas.microsoft.com/netfx/2009/xaml/activities"
        Private Const XamlNamespace As String = "http://schemas.microsoft.com/winfx/2006/xaml"

        Private ReadOnly _root As Activity
        Private ReadOnly _compiledRoot As ICompiledExpressionRoot

        Public Sub New(root As Activity)
            _root = root
            _compiledRoot = TryCast(root, ICompiledExpressionRoot)
        End Sub

        Public Sub Load(element As XElement)
            Dim args As New List(Of RuntimeArgument)
            Dim members As XElement = element.Element(XName.Get("Members", XamlNamespace))
            If members IsNot Nothing Then
                For Each p As XElement In members.Elements(XName.Get("Property", XamlNamespace))
                    Dim t As Type = ResolveTypeName(p.Attribute("Type").Value, p)
                    If GetType(Argument).IsAssignableFrom(t) Then
                        Dim direction As ArgumentDirection = If(GetType(OutArgument).IsAssignableFrom(t), ArgumentDirection.Out, ArgumentDirection.In)
                        args.Add(New RuntimeArgument(p.Attribute("Name").Value, t.GetGenericArguments()(0), direction))
                    End If
                Next
            End If
            Dim bodyElement As XElement = element.Elements().First(Function(e) e.Name.NamespaceName <> XamlNamespace AndAlso Not e.Name.LocalName.Contains("."))
            Dim body As Activity = CType(CreateObject(bodyElement), Activity)
            _root.DeclaredArguments = args
            _root.SetImplementation(Function() body)
        End Sub

        Private Function CreateObject(e As XElement) As Object
            Dim t As Type = ResolveElementType(e)
            If GetType(Argument).IsAssignableFrom(t) Then Return CreateArgument(t, e)
            ' Only child elements are read and the object always comes from its parameterless
            ' constructor, so text inside the element is dropped; System.Xaml turns such
            ' initialization text, as in an x:String element, into the value.
            Dim obj As Object = Activator.CreateInstance(t)
            For Each a As XAttribute In e.Attributes()
                ' Attributes with a namespace or a dot in their name are dropped here, whereas
                ' System.Xaml sets attached properties unless their namespace is marked ignorable.
                If a.IsNamespaceDeclaration OrElse a.Name.Namespace <> XNamespace.None OrElse a.Name.LocalName.Contains(".") Then Continue For
                SetFromText(obj, FindProperty(t, a.Name.LocalName), a.Value, e)
            Next
            Dim content As New List(Of XElement)
            For Each child As XElement In e.Elements()
                If child.Name.Namespace = e.Name.Namespace AndAlso child.Name.LocalName.StartsWith(e.Name.LocalName & ".") Then
                    SetFromElements(obj, FindProperty(t, child.Name.LocalName.Substring(e.Name.LocalName.Length + 1)), child.Elements())
                ElseIf Not child.Name.LocalName.Contains(".") Then
                    content.Add(child)
                End If
            Next
            If content.Count > 0 Then
                Dim attr As System.Windows.Markup.ContentPropertyAttribute = t.GetCustomAttributes(GetType(System.Windows.Markup.ContentPropertyAttribute), True).Cast(Of System.Windows.Markup.ContentPropertyAttribute).FirstOrDefault()
                If attr Is Nothing Then Throw New InvalidOperationException($"{t.Name} kann keinen Inhalt aufnehmen: {content(0).Name.LocalName}")
                SetFromElements(obj, FindProperty(t, attr.Name), content)
            End If
            Return obj
        End Function

        Private Function CreateArgument(t As Type, e As XElement) As Argument
            Dim arg As Argument = CType(Activator.CreateInstance(t), Argument)
            Dim child As XElement = e.Elements().FirstOrDefault()
            If child IsNot Nothing Then
                arg.Expression = CType(CreateObject(child), ActivityWithResult)
            Else
                arg.Expression = CreateExpression(arg.ArgumentType, TypeOf arg Is OutArgument, e.Value)
            End If
            Return arg
        End Function

        Private Function CreateExpression(valueType As Type, isReference As Boolean, text As String) As ActivityWithResult
            Dim trimmed As String = text.Trim()
            If trimmed.StartsWith("[") AndAlso trimmed.EndsWith("]") Then
                Dim expressionText As String = trimmed.Substring(1, trimmed.Length - 2)
                If isReference Then
                    Dim reference As Object = Activator.CreateInstance(GetType(VisualBasicReference(Of )).MakeGenericType(valueType), expressionText)
                    reference.GetType().GetProperty("CompiledRoot", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(reference, _compiledRoot)
                    Return CType(reference, ActivityWithResult)
                End If
                Dim value As Object = Activator.CreateInstance(GetType(VisualBasicValue(Of )).MakeGenericType(valueType), expressionText)
                value.GetType().GetProperty("CompiledRoot", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(value, _compiledRoot)
                Return CType(value, ActivityWithResult)
            End If
            If isReference Then Throw New InvalidOperationException($"""{text}"" ist kein Verweis auf einen Wert.")
            Return CType(Activator.CreateInstance(GetType(Expressions.Literal(Of )).MakeGenericType(valueType), ConvertText(text, valueType)), ActivityWithResult)
        End Function

        Private Sub SetFromText(obj As Object, prop As PropertyInfo, text As String, e As XElement)
            Dim pt As Type = prop.PropertyType
            ' Only the exact text {x:Null} and PropertyReference are read as markup extensions
            ' here, and other braced text goes on as plain text; System.Xaml evaluates any markup
            ' extension, such as x:Type or x:Static.
            If text = "{x:Null}" Then
                prop.SetValue(obj, Nothing)
            ElseIf text.StartsWith("{PropertyReference ") Then
                Dim rootProperty As PropertyInfo = _root.GetType().GetProperty(text.Substring(19).TrimEnd("}"c).Trim())
                CType(obj, IDelegateReference).SetDelegateReference(Function() CType(rootProperty.GetValue(_root), ActivityDelegate))
            ElseIf GetType(Argument).IsAssignableFrom(pt) Then
                Dim arg As Argument = CType(Activator.CreateInstance(pt), Argument)
                arg.Expression = CreateExpression(arg.ArgumentType, TypeOf arg Is OutArgument, text)
                prop.SetValue(obj, arg)
            ElseIf GetType(ActivityWithResult).IsAssignableFrom(pt) Then
                prop.SetValue(obj, CreateExpression(pt.GetGenericArguments()(0), False, text))
            ElseIf pt Is GetType(Type) Then
                prop.SetValue(obj, ResolveTypeName(text, e))
            Else
                prop.SetValue(obj, ConvertText(text, pt))
            End If
        End Sub

        Private Sub SetFromElements(obj As Object, prop As PropertyInfo, children As IEnumerable(Of XElement))
            Dim pt As Type = prop.PropertyType
            If GetType(IDictionary).IsAssignableFrom(pt) OrElse pt.IsGenericType AndAlso pt.GetGenericTypeDefinition() Is GetType(IDictionary(Of ,)) Then
                Dim dict As Object = prop.GetValue(obj)
                Dim keyType As Type = pt.GetGenericArguments()(0)
                For Each child As XElement In children
                    Dim key As Object = ConvertText(child.Attribute(XName.Get("Key", XamlNamespace)).Value, keyType)
                    dict.GetType().GetMethod("Add").Invoke(dict, {key, CreateObject(child)})
                Next
            ElseIf GetType(IList).IsAssignableFrom(pt) Then
                Dim list As IList = CType(prop.GetValue(obj), IList)
                For Each child As XElement In children
                    list.Add(CreateObject(child))
                Next
            ElseIf GetType(Argument).IsAssignableFrom(pt) Then
                Dim value As Object = CreateObject(children.Single())
                If TypeOf value Is Argument Then
                    prop.SetValue(obj, value)
                Else
                    Dim arg As Argument = CType(Activator.CreateInstance(pt), Argument)
                    arg.Expression = CType(value, ActivityWithResult)
                    prop.SetValue(obj, arg)
                End If
            Else
                prop.SetValue(obj, CreateObject(children.Single()))
            End If
        End Sub

        ''' <summary>The property of that name declared nearest to the type (a Shadows property wins).</summary>
        Private Shared Function FindProperty(t As Type, name As String) As PropertyInfo
            Dim prop As PropertyInfo = Nothing
            Dim current As Type = t
            While prop Is Nothing AndAlso current IsNot Nothing
                prop = current.GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                current = current.BaseType
            End While
            If prop Is Nothing Then Throw New InvalidOperationException($"{t.Name} hat keine Eigenschaft {name}.")
            Return prop
        End Function

        Private Shared Function ConvertText(text As String, t As Type) As Object
            If t Is GetType(String) OrElse t Is GetType(Object) Then Return text
            Return TypeDescriptor.GetConverter(t).ConvertFromInvariantString(text)
        End Function

        Private Function ResolveElementType(e As XElement) As Type
            Dim typeArgs As New List(Of Type)
            Dim attr As XAttribute = e.Attribute(XName.Get("TypeArguments", XamlNamespace))
            If attr IsNot Nothing Then typeArgs.AddRange(SplitTypeList(attr.Value).Select(Function(s) ResolveTypeName(s, e)))
            Return ResolveType(e.Name.NamespaceName, e.Name.LocalName, typeArgs)
        End Function

        ''' <summary>A XAML type name: prefix:Name, with type arguments in parentheses.</summary>
        Private Function ResolveTypeName(text As String, e As XElement) As Type
            text = text.Trim()
            Dim typeArgs As New List(Of Type)
            Dim open As Integer = text.IndexOf("("c)
            If open >= 0 Then
                typeArgs.AddRange(SplitTypeList(text.Substring(open + 1, text.LastIndexOf(")"c) - open - 1)).Select(Function(s) ResolveTypeName(s, e)))
                text = text.Substring(0, open)
            End If
            Dim colon As Integer = text.IndexOf(":"c)
            Dim ns As XNamespace = If(colon >= 0, e.GetNamespaceOfPrefix(text.Substring(0, colon)), e.GetDefaultNamespace())
            Return ResolveType(ns.NamespaceName, text.Substring(colon + 1), typeArgs)
        End Function

        Private Shared Function SplitTypeList(text As String) As List(Of String)
            Dim res As New List(Of String)
            Dim depth As Integer = 0
            Dim start As Integer = 0
            For i As Integer = 0 To text.Length - 1
                Select Case text(i)
                    Case "("c : depth += 1
                    Case ")"c : depth -= 1
                    Case ","c
                        If depth = 0 Then
                            res.Add(text.Substring(start, i - start))
                            start = i + 1
                        End If
                End Select
            Next
            res.Add(text.Substring(start))
            Return res
        End Function

        Private Function ResolveType(ns As String, name As String, typeArgs As List(Of Type)) As Type
            Dim clrName As String = If(typeArgs.Count > 0, name & "`" & typeArgs.Count, name)
            Dim candidates As New List(Of Type)
            If ns = ActivitiesNamespace Then
                For Each prefix As String In {"System.Activities.", "System.Activities.Statements.", "System.Activities.Expressions."}
                    candidates.Add(GetType(Activity).Assembly.GetType(prefix & clrName))
                Next
            ElseIf ns = XamlNamespace Then
                candidates.Add(GetType(Object).Assembly.GetType("System." & clrName))
            ElseIf ns.StartsWith("clr-namespace:") Then
                Dim parts() As String = ns.Substring(14).Split(";"c)
                Dim asmName As String = parts.Where(Function(p) p.StartsWith("assembly=")).Select(Function(p) p.Substring(9)).FirstOrDefault()
                For Each asm As Assembly In FindAssemblies(asmName)
                    candidates.Add(asm.GetType(parts(0) & "." & clrName))
                Next
            End If
            Dim t As Type = candidates.FirstOrDefault(Function(c) c IsNot Nothing)
            If t Is Nothing Then Throw New InvalidOperationException($"Der Typ {name} ({ns}) wurde nicht gefunden.")
            If typeArgs.Count > 0 Then t = t.MakeGenericType(typeArgs.ToArray())
            Return t
        End Function

        Private Function FindAssemblies(asmName As String) As IEnumerable(Of Assembly)
            If String.IsNullOrEmpty(asmName) Then Return {_root.GetType().Assembly}
            Dim loaded As Assembly() = AppDomain.CurrentDomain.GetAssemblies().Where(Function(a) a.GetName().Name = asmName).ToArray()
            ' When no loaded assembly has the named name, the type is sought in every loaded
            ' assembly; the System.Xaml schema context instead loads the assembly by that name.
            If loaded.Length > 0 Then Return loaded
            ' A library that stands in for another one holds its types under the same names.
            Return AppDomain.CurrentDomain.GetAssemblies()
        End Function
    End Class

    ''' <summary>An activity that can take a delegate property of the root it lies in.</summary>
    Friend Interface IDelegateReference
        Sub SetDelegateReference(source As Func(Of ActivityDelegate))
    End Interface

End Namespace
