Imports System.Xml.Serialization
Imports ImExStore.ServiceImEx

''' <summary>
''' Records made for a test: every value filled from a key, a date and a number; and the
''' head-office stand-in's data folders, where each list is kept as its class's XML.
''' </summary>
Friend Module HeadOfficeData

    Public ReadOnly Property Primary As String
        Get
            Return Environment.GetEnvironmentVariable("IMEX_HO1")
        End Get
    End Property

    ''' <summary>
    ''' Fills every property: text with the key, dates with the date, numbers with the number;
    ''' for a list or data class also its header and arrays, each with one filled element.
    ''' </summary>
    Public Function Fill(ByVal obj As Object, ByVal key As String, ByVal [when] As Date, Optional ByVal number As Integer = 1) As Object
        For Each info As PropertyInfo In obj.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If Not info.CanWrite Then Continue For
            Dim t As Type = If(Nullable.GetUnderlyingType(info.PropertyType), info.PropertyType)
            If t Is GetType(String) Then
                info.SetValue(obj, key)
            ElseIf t Is GetType(Date) Then
                info.SetValue(obj, [when])
            ElseIf t Is GetType(Boolean) Then
                info.SetValue(obj, True)
            ElseIf t Is GetType(Short) Then
                info.SetValue(obj, CShort(1))
            ElseIf t.IsPrimitive OrElse t Is GetType(Decimal) Then
                info.SetValue(obj, Convert.ChangeType(number, t))
            ElseIf TypeOf obj Is EntityObject Then
                Continue For
            ElseIf t.IsArray Then
                Dim arr As Array = Array.CreateInstance(t.GetElementType(), 1)
                arr.SetValue(Fill(Activator.CreateInstance(t.GetElementType()), key, [when], number), 0)
                info.SetValue(obj, arr)
            ElseIf t.IsClass Then
                info.SetValue(obj, Fill(Activator.CreateInstance(t), key, [when], number))
            End If
        Next
        Return obj
    End Function

    Public Sub Save(ByVal folder As String, ByVal list As Object)
        Using stream As New FileStream(Path.Combine(folder, list.GetType().Name & ".xml"), FileMode.Create)
            Dim serializer As New XmlSerializer(list.GetType())
            serializer.Serialize(stream, list)
        End Using
    End Sub

    ''' <summary>
    ''' Every list that a get operation answers, holding one record filled from key and date.
    ''' </summary>
    Public Sub SaveEveryGet(ByVal folder As String, ByVal key As String, ByVal [when] As Date)
        For Each op As MethodInfo In GetType(ServiceImExSoap).GetMethods()
            If op.Name.StartsWith("get") Then Save(folder, Fill(Activator.CreateInstance(op.ReturnType), key, [when]))
        Next
    End Sub

    Public Function Stored(ByVal folder As String, ByVal name As String) As String
        Dim file As String = Path.Combine(folder, name)
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

End Module
