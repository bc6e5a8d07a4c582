Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

' WinForms under Mono takes one form-using test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance of this class for each test, so every test starts with its own
''' freshly shown, empty form, and Dispose closes and frees it afterwards.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New PMCalc.Form1()

    Public Sub New()
        form.Show()
        form.Activate()
        ' Pumps the pending window messages so the shown form has settled before a test sets focus
        ' or reads controls.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Looks a control up by Name among the form's direct child controls only, so a control inside
    ''' a container would not be found.
    ''' </summary>
    Private Function Ctl(name As String) As Control
        Return form.Controls(name)
    End Function

    Private Sub Fill(cost As String, sell As String, margin As String)
        Ctl("TextBox_Cost").Text = cost
        Ctl("TextBox_Sell").Text = sell
        Ctl("TextBox_Margin").Text = margin
    End Sub

    Private Sub Press()
        DirectCast(Ctl("Button1"), Button).PerformClick()
    End Sub

    Private Sub PressEnter(box As Control)
        ' OnKeyDown is protected, so reflection calls it to raise KeyDown with Enter as if the key
        ' had been typed into the box.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(box, New Object() {New KeyEventArgs(Keys.Enter)})
        ' Lets any focus change made by the key handler take effect before the caller checks
        ' Focused.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Margin is taken on the selling price: (80 - 60) / 80 gives 25, 60 / (1 - 0.25) gives 80.00,
    ''' and 80 * (1 - 0.25) gives 60.00.
    ''' </summary>
    <Theory>
    <InlineData("60", "80", "", "TextBox_Margin", "25", "Label_Margin")>
    <InlineData("60", "", "25", "TextBox_Sell", "80.00", "Label_Sell")>
    <InlineData("", "80", "25", "TextBox_Cost", "60.00", "Label_Cost")>
    Public Sub Calculate_WorksOutTheEmptyBox(cost As String, sell As String, margin As String,
                                             box As String, expected As String, label As String)
        Fill(cost, sell, margin)
        Press()
        Assert.Equal(expected, Ctl(box).Text)
        Assert.True(Ctl(label).Font.Bold)
        Assert.Equal("Clear", Ctl("Button1").Text)
    End Sub

    <Fact>
    Public Sub Clear_EmptiesTheBoxes_AndTheNextCalculationUsesNewNumbers()
        Fill("60", "80", "")
        Press()
        ' The first press turns the button into Clear, so the second press clears the boxes
        ' instead of calculating.
        Press()
        Assert.Equal({"", "", ""}, {Ctl("TextBox_Cost").Text, Ctl("TextBox_Sell").Text, Ctl("TextBox_Margin").Text})
        Assert.False(Ctl("Label_Margin").Font.Bold)
        Assert.Equal("Calculate", Ctl("Button1").Text)

        Ctl("TextBox_Sell").Focus()
        Ctl("TextBox_Sell").Text = "200"
        Ctl("TextBox_Margin").Text = "10"
        Press()
        ' After the clear, a selling price of 200 and a margin of 10 give a cost of 200 * (1 -
        ' 0.10), which is 180.00.
        Assert.Equal("180.00", Ctl("TextBox_Cost").Text)
    End Sub

    <Fact>
    Public Sub Calculate_WithOneBoxOnly_WorksNothingOut()
        Fill("60", "", "")
        ' With only one number there is nothing to work from, so the other boxes stay empty and
        ' the button still reads Calculate.
        Press()
        Assert.Equal({"", ""}, {Ctl("TextBox_Sell").Text, Ctl("TextBox_Margin").Text})
        Assert.Equal("Calculate", Ctl("Button1").Text)
    End Sub

    <Fact>
    Public Sub Enter_MovesOnFromBoxToBox()
        Ctl("TextBox_Cost").Focus()
        PressEnter(Ctl("TextBox_Cost"))
        Assert.True(Ctl("TextBox_Sell").Focused)
        PressEnter(Ctl("TextBox_Sell"))
        Assert.True(Ctl("TextBox_Margin").Focused)
        PressEnter(Ctl("TextBox_Margin"))
        Assert.True(Ctl("Button1").Focused)
    End Sub

    <Theory>
    <InlineData("TextBox_Cost", "TextBox_Sell")>
    <InlineData("TextBox_Sell", "TextBox_Cost")>
    Public Sub Leaving_RoundsAPositiveNumberToTwoDecimals(name As String, other As String)
        ' Moving focus to the other box makes the named box lose focus, and DoEvents lets whatever
        ' runs on leaving finish before the text is read back.
        Dim Leave = Function(text As String) As String
                        Ctl(name).Focus()
                        Ctl(name).Text = text
                        Ctl(other).Focus()
                        Application.DoEvents()
                        Return Ctl(name).Text
                    End Function
        ' 59.999 rounded to two decimals gives 60.00, while zero and negative numbers stay exactly
        ' as typed.
        Assert.Equal("60.00", Leave("59.999"))
        Assert.Equal("0", Leave("0"))
        Assert.Equal("-5", Leave("-5"))
        Leave("7.5")
        ' Text that is not a number gives way to the box's previous value, which is the 7.5 from
        ' the line above shown as 7.50.
        Assert.Equal("7.50", Leave("oops"))
    End Sub
End Class

Public Class StartTests

    <Fact>
    Public Sub Start_OpensForm1()
        Dim failure As Exception = Nothing
        ' Runs the program's real entry point with no arguments on its own thread and keeps any
        ' exception so the test thread can assert on it.
        Dim program As New Thread(Sub()
                                      Try
                                          GetType(PMCalc.Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                                      Catch ex As Exception
                                          failure = ex
                                      End Try
                                  End Sub)
        ' WinForms needs a single-threaded apartment on the thread that runs its message loop.
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        Dim opened As Form = Nothing
        Dim deadline = DateTime.Now.AddSeconds(30)
        ' Checks every 100 ms for an open Form1 and stops early if the program thread has ended,
        ' giving up after 30 seconds.
        While opened Is Nothing AndAlso program.IsAlive AndAlso DateTime.Now < deadline
            Thread.Sleep(100)
            opened = Application.OpenForms.OfType(Of PMCalc.Form1)().FirstOrDefault()
        End While
        Assert.Null(failure)
        Assert.NotNull(opened)
        Assert.Equal("PMCalc", opened.Text)
        ' The close has to run on the thread that created the form, and once the form closes the
        ' program thread should end within the 10 seconds that Join allows.
        opened.Invoke(New MethodInvoker(AddressOf opened.Close))
        Assert.True(program.Join(10000))
    End Sub
End Class
