''' <summary>
''' Drives the real main window through its own buttons and checks what the boxes show afterwards.
''' Each test gets a window from the Filled helper or from the default Form1 instance. The window
''' runs under invariant culture, so decimals are typed and read with a point. Modal dialogs are
''' answered by a timer that OnNextDialog starts before the click that opens them. Dispose drops the
''' default form and restores the thread's culture.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Captured during construction, before New switches the culture, so that Dispose can put the
    ''' thread's own culture back.
    ''' </summary>
    Private ReadOnly savedCulture As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Assigning Nothing to a My.Forms default instance disposes it, so the next test gets a
        ' fresh Form1 with cleared boxes.
        Global.Tok.My.MyProject.Forms.Form1 = Nothing
        Threading.Thread.CurrentThread.CurrentCulture = savedCulture
    End Sub

    ' The main window shown, with the example readings and prices typed in, and the day discount
    ' ticked for 100 kWh at 0.1 where asked.
    Private Function Filled(Optional dayDiscount As Boolean = False) As Global.Tok.Form1
        Dim f = Global.Tok.My.MyProject.Forms.Form1
        f.Show()
        f.txtDN.Text = "1500" : f.txtDS.Text = "1200"
        f.txtNN.Text = "800" : f.txtNS.Text = "700"
        f.txtPriceD.Text = "0.2" : f.txtPriceN.Text = "0.1"
        If dayDiscount Then f.CheckBox1.Checked = True : f.txtEd.Text = "100" : f.txtPriceE1.Text = "0.1"
        Return f
    End Function

    ' Once the next modal dialog is open, types text (if any) into its focused box and presses its
    ' default button; the function returned gives the dialog's caption.
    Private Function OnNextDialog(text As String) As Func(Of String)
        Dim caption As String = Nothing
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' The topmost open form is still Form1 until the modal dialog
                               ' appears, so the tick keeps waiting until then.
                               Dim dialog = Application.OpenForms(Application.OpenForms.Count - 1)
                               If TypeOf dialog Is Global.Tok.Form1 Then Return
                               t.Stop()
                               caption = dialog.Text
                               If text IsNot Nothing Then dialog.ActiveControl.Text = text
                               CType(dialog.AcceptButton, Button).PerformClick()
                           End Sub
        t.Start()
        ' The caption is filled in only when the tick fires, so call the returned function after
        ' the click that opened the dialog has returned.
        Return Function() caption
    End Function

    <Fact>
    Public Sub StartOpensForm1ClearedThroughMyApplication()
        Dim seen As String() = Nothing
        ' The tick can only fire once Run below has started the message loop; closing the form
        ' ends Run, so the assertion sees what was read.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Dim f = Global.Tok.My.MyProject.Forms.Form1
                               seen = {Application.OpenForms(0).Name, f.ToolStripStatusLabel1.Text, f.txtEd.Text, f.txtPriceE1.Text,
                                       f.txtEn.Text, f.txtPriceE2.Text, f.TextBox4.Text, f.TextBox5.Text, f.txtPriceD.Text}
                               f.Close()
                           End Sub
        t.Start()
        Call New Global.Tok.My.MyApplication().Run(New String() {})
        Assert.Equal({"Form1", "Цени на:", "0", "0", "0", "0", "0", "0", ""}, seen)
    End Sub

    <Fact>
    Public Sub CalculateFillsTheBill()
        Dim f = Filled()
        f.btnCalculate.PerformClick()
        ' Day is 1500-1200=300 and night is 800-700=100, so the total is 400; 300×0.2=60 and
        ' 100×0.1=10 give 70.00, and 14.00 of tax makes 84.00.
        Assert.Equal({"400", "300", "100", "60.00000", "10.00000", "0.00000", "0.00000", "70.00", "14.00", "84.00"},
                     {f.txtTotalEnergy.Text, f.txtDDif.Text, f.txtNDif.Text, f.txtPriceEnd1.Text, f.txtPriceEnd2.Text,
                      f.txtPriceEnd3.Text, f.txtPriceEnd4.Text, f.txtTotalPrice.Text, f.txtDDS.Text, f.txtPriceDDS.Text})
        ' An emptied box reads 0, not the value from the run before.
        f.txtDS.Text = ""
        f.btnCalculate.PerformClick()
        ' With the day reading at 0, day use is 1500 and the total is 1600; 1500×0.2 plus the
        ' unchanged 10 gives 310.00.
        Assert.Equal({"1500", "1600", "310.00"}, {f.txtDDif.Text, f.txtTotalEnergy.Text, f.txtTotalPrice.Text})
    End Sub

    <Fact>
    Public Sub DiscountsCountOnlyWhileTicked()
        Dim f = Filled(True)
        f.CheckBox2.Checked = True : f.txtEn.Text = "50" : f.txtPriceE2.Text = "0.05"
        f.btnCalculate.PerformClick()
        ' The discounted amounts come off each band, giving 300-100=200 and 100-50=50; 40+5+10
        ' (100×0.1)+2.5 (50×0.05) gives 57.50.
        Assert.Equal({"400", "200", "50", "40.00000", "5.00000", "10.00000", "2.50000", "57.50"},
                     {f.txtTotalEnergy.Text, f.txtDDif.Text, f.txtNDif.Text, f.txtPriceEnd1.Text, f.txtPriceEnd2.Text,
                      f.txtPriceEnd3.Text, f.txtPriceEnd4.Text, f.txtTotalPrice.Text})
        f.CheckBox1.Checked = False : f.CheckBox2.Checked = False
        f.btnCalculate.PerformClick()
        ' Once the boxes are unticked, the discount text still present is ignored, and the bill is
        ' back to the plain 70.00.
        Assert.Equal({"300", "100", "0.00000", "0.00000", "70.00"},
                     {f.txtDDif.Text, f.txtNDif.Text, f.txtPriceEnd3.Text, f.txtPriceEnd4.Text, f.txtTotalPrice.Text})
    End Sub

    <Fact>
    Public Sub MissingPriceWarnsAndGivesNoResult()
        Dim f = Filled()
        f.txtPriceN.Text = ""
        Dim caption = OnNextDialog(Nothing)
        f.btnCalculate.PerformClick()
        Assert.Equal("Електромер", caption())
        Assert.Equal({"", ""}, {f.txtTotalEnergy.Text, f.txtTotalPrice.Text})
    End Sub

    <Fact>
    Public Sub ClearEmptiesTickedDiscountAndZeroesUnticked()
        Dim f = Filled(True)
        f.btnCalculate.PerformClick()
        f.TextBox4.Text = "2"
        f.btnClear.PerformClick()
        ' The ticked day discount's boxes are emptied while the unticked night ones get 0, and
        ' TextBox4 keeps its value through Clear.
        Assert.Equal({"", "", "0", "0", "", "", "", "", "2"},
                     {f.txtEd.Text, f.txtPriceE1.Text, f.txtEn.Text, f.txtPriceE2.Text,
                      f.txtDN.Text, f.txtPriceD.Text, f.txtDDif.Text, f.txtTotalPrice.Text, f.TextBox4.Text})
    End Sub

    <Fact>
    Public Sub SaveWritesTheReportInUtf8()
        Dim f = Filled(True)
        f.btnCalculate.PerformClick()
        ' A fresh GUID name keeps runs from reading each other's reports.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        OnNextDialog(file)
        f.btnSave.PerformClick()
        Dim report = IO.File.ReadAllText(file, Text.Encoding.UTF8)
        IO.File.Delete(file)
        Assert.Contains("Консумирана ел. енергия /дневна/: 200 квтч  X 0.2 лв  = 40", report)
        Assert.Contains("Отстъпка за първите квтч /дневни/: 100 квтч  X 0.1 лв = 10", report)
        Assert.DoesNotContain("/нощни/", report)
        ' Only the day discount is ticked: 40+10+10=60, and with 12 of tax the bill is 72.00.
        Assert.EndsWith("Общо цена с ДДС: 72.00 лв" & Environment.NewLine, report)
    End Sub

    <Fact>
    Public Sub LeavingTextBox4FormatsBothToFiveDecimals()
        Dim f = Global.Tok.My.MyProject.Forms.Form1
        f.Show()
        f.TextBox4.Focus()
        f.TextBox4.Text = "1.5"
        f.TextBox5.Focus()
        ' Focusing TextBox5 makes TextBox4 lose focus; the shared handler then formats both boxes,
        ' and the empty one reads as zero.
        Assert.Equal({"1.50000", "0.00000"}, {f.TextBox4.Text, f.TextBox5.Text})
    End Sub
End Class
