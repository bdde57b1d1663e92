''' <summary>
''' The program's form, started as the program starts it, against the stand-ins that tests/run
''' starts; and ways to reach its private members and its data.
''' </summary>
Friend Module Store

    Public ReadOnly Property BaseDir As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    Public ReadOnly Property Settings As ImExStore.My.MySettings
        Get
            Return ImExStore.My.MySettings.Default
        End Get
    End Property

    Public Function Started() As frmImEx
        Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False ' as MyApplication_Startup does
        Dim form As New frmImEx()
        CallPrivate(form, "frmImEx_Load", form, EventArgs.Empty)
        form.Timer1.Enabled = False
        form.Timer2.Enabled = False
        Return form
    End Function

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    Public Function PrivateField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    Public Sub SetPrivateField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

    ''' <summary>What the program has logged so far.</summary>
    Public Function Logged() As String
        Return Stored(Path.Combine(BaseDir, "ImExLog"), "ErrorLog.txt")
    End Function

    Public Function Scalar(ByVal sql As String) As Object
        Dim rows As DataRowCollection = da_GetDS(sql).Tables(0).Rows
        Return If(rows.Count = 0 OrElse IsDBNull(rows(0)(0)), Nothing, rows(0)(0))
    End Function

End Module
