Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs every test on one UI thread that lives for the whole run, so the forms and their
''' default instances stay on one thread, and answers the modal dialogs a test meets.
''' </summary>
Friend Module UI

    ''' <summary>
    ''' The program's default form instances, as its own code reaches them.
    ''' </summary>
    Public ReadOnly Property Forms As Global.EletronicFoot.My.MyProject.MyForms
        Get
            Return Global.EletronicFoot.My.MyProject.Forms
        End Get
    End Property

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ui_thread As Thread
    ''' <summary>
    ''' Answers still waiting when a test ends; they are stopped so that no later test meets them.
    ''' </summary>
    Private ReadOnly waiting As New List(Of System.Windows.Forms.Timer)

    Public Sub Run(ByVal test As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        If ui_thread Is Nothing Then
            ui_thread = New Thread(Sub()
                                       For Each item In work.GetConsumingEnumerable()
                                           item()
                                       Next
                                   End Sub)
            ui_thread.SetApartmentState(ApartmentState.STA)
            ui_thread.IsBackground = True
            ui_thread.Start()
        End If
        work.Add(Sub()
                     Try
                         test()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         waiting.ForEach(Sub(t) t.Dispose())
                         waiting.Clear()
                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                             f.Close()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(60000) Then Throw New TimeoutException("the test did not end within a minute")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Pumps the message loop until the condition holds or the time runs out.
    ''' </summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < ms
        Return False
    End Function

    Public Sub Pump(ByVal ms As Integer)
        WaitFor(Function() False, ms)
    End Sub

    ''' <summary>
    ''' Once a form whose type name holds typeName opens, runs answer on it.
    ''' </summary>
    Public Sub Answer(ByVal typeName As String, ByVal answer As Action(Of Form))
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        waiting.Add(t)
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().FullName.Contains(typeName) AndAlso f.Visible Then
                                       t.Stop()
                                       answer(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Answers the next Open or Save dialog with a file name.
    ''' </summary>
    Public Sub AnswerFile(ByVal path As String)
        Answer("DialogForm", Sub(f)
                                 FindAll(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                                 FindAll(f).OfType(Of Button).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                             End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next message box with one of its buttons and returns what it said.
    ''' </summary>
    Public Function AnswerMessage(ByVal button As String) As Func(Of String)
        Dim said As String = Nothing
        Answer("MessageBox", Sub(f)
                                 ' The box draws its text itself; it is kept in a field of the box.
                                 said = String.Join(" ", f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) x.GetValue(f)))
                                 Click(f, button)
                             End Sub)
        Return Function() said
    End Function

    Public Sub Click(ByVal parent As Control, ByVal text As String)
        FindAll(parent).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>
    ''' Raises a control's own event as the user's mouse or keys would, e.g. "OnMouseUp".
    ''' </summary>
    Public Sub Raise(ByVal target As Object, ByVal name As String, ByVal args As EventArgs)
        target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' Starts the main window on a new user folder, which is also the current directory, with a
    ''' db.xml of the given cars ("model,KmFactor,year") where any are given.
    ''' </summary>
    Public Function Start(ByVal ParamArray cars() As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "eft-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        IO.Directory.SetCurrentDirectory(folder)
        If cars.Length > 0 Then WriteCars(folder, cars)
        Forms.Form1.RootUserFolder = folder
        Forms.Form1.Show()
        Pump(100)
        Return folder
    End Function

    ''' <summary>
    ''' Writes db.xml with one car for each "model,KmFactor,year".
    ''' </summary>
    Public Sub WriteCars(ByVal folder As String, ByVal ParamArray cars() As String)
        Dim xml As New Text.StringBuilder("<?xml version=""1.0"" encoding=""utf-8""?><CarModel>")
        For Each car In cars
            Dim f() As String = car.Split(","c)
            xml.Append("<Car><Type>" & f(0) & "</Type><KmFactor>" & f(1) & "</KmFactor><Year>" & f(2) & "</Year><Manufact>VW</Manufact><Dumy> -></Dumy><Weight>900</Weight><HP>90</HP><INFO>no</INFO><Image>no</Image></Car>")
        Next
        IO.File.WriteAllText(IO.Path.Combine(folder, "db.xml"), xml.Append("</CarModel>").ToString())
    End Sub

    Public Function CarsInFile(ByVal folder As String) As String()
        Dim doc As New Xml.XmlDocument
        doc.Load(IO.Path.Combine(folder, "db.xml"))
        Return doc.SelectNodes("/CarModel/Car").Cast(Of Xml.XmlNode).Select(Function(n) n("Type").InnerText & "," & n("KmFactor").InnerText & "," & n("Year").InnerText & "," & n("INFO").InnerText & "," & n("Image").InnerText).ToArray()
    End Function

    Public Function FindAll(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(FindAll(c)))
    End Function
End Module
