Imports System.Reflection

''' <summary>
''' Drives Form1 as a user would: its controls, its handlers, and answers to its modal windows.
''' </summary>
Friend Module Ui

    ''' <summary>
    ''' Answers the next modal window from a timer while the code under test waits in it.
    ''' </summary>
    Public Sub Answer(ByVal Respond As Action(Of Form))
        Dim Ticker As New Timer
        Ticker.Interval = 100
        AddHandler Ticker.Tick, Sub()
                                    For Each Shown As Form In New ArrayList(Application.OpenForms)
                                        If Shown.Modal Then
                                            Ticker.Stop()
                                            Ticker.Dispose()
                                            Respond(Shown)
                                            Return
                                        End If
                                    Next
                                End Sub
        Ticker.Start()
    End Sub

    ''' <summary>
    ''' Closes the next message box and returns the texts it held.
    ''' </summary>
    Public Function NextMessage() As List(Of String)
        Dim Texts As New List(Of String)
        Answer(Sub(Box)
                   For Each Field As FieldInfo In Box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                       If Field.FieldType Is GetType(String) Then Texts.Add(Field.GetValue(Box))
                   Next
                   Box.Close()
               End Sub)
        Return Texts
    End Function

    Public Function Find(Of T As Control)(ByVal Parent As Control, ByVal Text As String) As T
        For Each Child As Control In Parent.Controls
            If TypeOf Child Is T And (Text Is Nothing OrElse Child.Text = Text) Then Return Child
            Dim Inner As T = Find(Of T)(Child, Text)
            If Not Inner Is Nothing Then Return Inner
        Next
        Return Nothing
    End Function

    Public Sub Pump(ByVal Milliseconds As Integer)
        Dim Until As DateTime = DateTime.Now.AddMilliseconds(Milliseconds)
        While DateTime.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    Public Function PumpUntil(ByVal Done As Func(Of Boolean)) As Boolean
        Dim Until As DateTime = DateTime.Now.AddSeconds(20)
        While Not Done() And DateTime.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Return Done()
    End Function

    ''' <summary>
    ''' Calls one of Form1's own handlers, as its event would.
    ''' </summary>
    Public Function CallPrivate(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Return Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    Public Function NewForm() As Form1
        Dim Chart As New Form1
        ' The pointer rests off the window, so only the test moves the strips.
        Cursor.Position = New Point(0, 0)
        Chart.Show()
        Pump(100)
        Return Chart
    End Function

    ''' <summary>
    ''' Types Text into the grid cell and moves on to the next cell, as Tab does.
    ''' </summary>
    Public Sub TypeRating(ByVal Chart As Form1, ByVal Row As Integer, ByVal Col As Integer, ByVal Text As String)
        Chart.DataGrid1.CurrentCell = New DataGridCell(Row, Col)
        CType(Chart.DataGrid1.TableStyles(0).GridColumnStyles(Col), DataGridTextBoxColumn).TextBox.Text = Text
        Chart.DataGrid1.CurrentCell = New DataGridCell(Row, Col + 1)
        Pump(50)
    End Sub

    ''' <summary>
    ''' Slides the settings strip up, then moves over the chart so it slides down and draws.
    ''' </summary>
    Public Sub SlideUpAndDown(ByVal Chart As Form1)
        CallPrivate(Chart, "Panel2_MouseMove", Chart.Panel2, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Assert.True(PumpUntil(Function() Not Chart.MyTimer.Enabled And Chart.Panel2.Top <= 272))
        CallPrivate(Chart, "Panel1_MouseMove", Chart.Panel1, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Assert.True(PumpUntil(Function() Not Chart.MyTimer.Enabled And Chart.Panel2.Top = Chart.Panel1.Height))
        Pump(100)
    End Sub

    ''' <summary>
    ''' The image on the clipboard. Mono's X11 clipboard keeps an image it is given but does not
    ''' hand it back through Clipboard.GetImage, so it is read from Mono's own store there.
    ''' </summary>
    Public Function ClipboardImage() As Bitmap
        Dim Copied As Image = Clipboard.GetImage()
        If Copied Is Nothing Then
            Dim Store As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11") _
                .GetField("Clipboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
            Copied = Store.GetImage()
        End If
        Return Copied
    End Function

    Public Function GetField(ByVal Target As Object, ByVal Name As String) As Object
        Return Target.GetType().GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Target)
    End Function

    ''' <summary>
    ''' A partly transparent ARGB colour as it shows over the white chart.
    ''' </summary>
    Public Function OverWhite(ByVal Argb As Integer) As Color
        Dim Shade As Color = Color.FromArgb(Argb)
        Dim Mix As Func(Of Integer, Integer) = Function(Channel) (Channel * Shade.A + 255 * (255 - Shade.A)) \ 255
        Return Color.FromArgb(Mix(Shade.R), Mix(Shade.G), Mix(Shade.B))
    End Function

    Public Sub AssertNear(ByVal Expected As Color, ByVal Actual As Color)
        Assert.True(Math.Abs(CInt(Expected.R) - Actual.R) <= 4 And Math.Abs(CInt(Expected.G) - Actual.G) <= 4 And Math.Abs(CInt(Expected.B) - Actual.B) <= 4, _
                    String.Format("expected {0}, found {1}", Expected, Actual))
    End Sub

End Module
