''' <summary>
''' Computes a day and night electricity bill from meter readings typed into Form1, with optional
''' discounted first kWh and 20% VAT, and can save a text report of it. All state lives in the
''' public module fields. GetData copies the text boxes into those fields, Calculate derives
''' consumption and money totals from them and writes results back to Form1, and Save reports from
''' the same fields. GetData therefore has to run before Calculate, and Calculate before Save, or
''' zeros or stale values are used. FormatText rounds the result boxes after Calculate, and
''' ClearText resets Form1 for a new entry.
''' </summary>
Module Module1
    Public energy1 As Double
    Public energy2 As Double
    Public energy3 As Double
    Public energy4 As Double

    ''' <summary>
    ''' Day and night consumption. Calculate first sets each to new reading minus old reading, then
    ''' subtracts any discounted kWh, so afterwards they hold the units billed at full price.
    ''' </summary>
    Public energytotal1 As Double
    Public energytotal2 As Double

    Public energyprem1 As Double
    Public energyprem2 As Double

    Public energyAll As Double

    Public price1 As Double
    Public price2 As Double
    Public priceE1 As Double
    Public priceE2 As Double

    ''' <summary>
    ''' Total1 and Total2 are the full-price day and night amounts. Total3 and Total4 are the
    ''' discounted amounts.
    ''' </summary>
    Public Total1 As Double
    Public Total2 As Double
    Public Total3 As Double
    Public Total4 As Double

    ''' <summary>
    ''' The 20% VAT on the sum of all four totals.
    ''' </summary>
    Public totaldds As Double

    Public Savedata As String

    Public Input1 As Double
    Public Input2 As Double
    Public Input3 As Double
    Public Input4 As Double

    Public hrs As String
    Public Hour As String
    Public Min As String

    Public DecimalNumber1 As String
    Public DecimalNumber2 As String
    Public DecimalNumber3 As String
    Public DecimalNumber4 As String
    Public DecimalNumber5 As String
    Public DecimalNumber6 As String
    Public DecimalNumber7 As String
    Public DecimalNumber8 As String
    Public DecimalNumber9 As String
    Public DecimalNumber10 As String

    Public Function GetData() As Integer
        ' Each line converts text to Double implicitly. A box that fails to convert skips only its
        ' own line, so its field stays at the 0 set here, not at the value from the previous run.
        energy1 = 0 : energy2 = 0 : energy3 = 0 : energy4 = 0
        energyprem1 = 0 : energyprem2 = 0
        price1 = 0 : price2 = 0 : priceE1 = 0 : priceE2 = 0
        On Error Resume Next
        ' energy1 and energy3 are the new day and night readings, and energy2 and energy4 the old
        ' ones, because Calculate subtracts each old reading from its new one.
        energy1 = Form1.txtDN.Text
        energy2 = Form1.txtDS.Text
        energy3 = Form1.txtNN.Text
        energy4 = Form1.txtNS.Text

        energyprem1 = Form1.txtEd.Text
        energyprem2 = Form1.txtEn.Text

        price1 = Form1.txtPriceD.Text
        price2 = Form1.txtPriceN.Text

        priceE1 = Form1.txtPriceE1.Text
        priceE2 = Form1.txtPriceE2.Text
    End Function
    Public Function Calculate() As Integer
        ' All four price boxes must be non-empty. That includes the discount prices even when their
        ' boxes are unticked, which ClearText handles by leaving "0" in them.
        If Form1.txtPriceE1.Text <> "" And Form1.txtPriceE2.Text <> "" And Form1.txtPriceD.Text <> "" And Form1.txtPriceN.Text <> "" Then

            On Error Resume Next

            ' For example, a new reading of 1500 and an old one of 1200 give 300 kWh for the day.
            energytotal1 = energy1 - energy2
            energytotal2 = energy3 - energy4

            energyAll = energytotal1 + energytotal2

            ' This is written before the discounted units are taken out, so it shows the full day
            ' plus night consumption.
            Form1.txtTotalEnergy.Text = energyAll

            ' Total3 and Total4 count only when their box is ticked: an unticked discount adds 0
            ' to the sums below, not the value left from an earlier run.
            Total3 = 0
            Total4 = 0
            If Form1.CheckBox1.Checked = True Then
                ' Discounted units are billed at priceE1 and removed from day consumption so they
                ' are not charged twice. For example, 300 kWh with 100 discounted leaves 200 at
                ' price1. They are the first kWh, so no more than the consumption.
                If energyprem1 > energytotal1 Then energyprem1 = energytotal1
                Total3 = energyprem1 * priceE1
                energytotal1 = energytotal1 - energyprem1
            End If

            If Form1.CheckBox2.Checked = True Then
                If energyprem2 > energytotal2 Then energyprem2 = energytotal2
                Total4 = energyprem2 * priceE2
                energytotal2 = energytotal2 - energyprem2
            End If

            ' This uses the consumption after the discount was removed. For example, 200 kWh at
            ' 0.25 gives 50.
            Total1 = energytotal1 * price1

            Total2 = energytotal2 * price2

            Form1.txtDDif.Text = energytotal1
            Form1.txtNDif.Text = energytotal2

            Form1.txtPriceEnd1.Text = Total1
            Form1.txtPriceEnd2.Text = Total2

            Form1.txtPriceEnd3.Text = Total3
            Form1.txtPriceEnd4.Text = Total4

            ' For example, totals summing to 100 give a VAT of 20. txtPriceDDS repeats the same
            ' formula on its own and shows 120.
            totaldds = 0.2 * (Total1 + Total2 + Total3 + Total4)

            Form1.txtTotalPrice.Text = Total1 + Total2 + Total3 + Total4
            Form1.txtPriceDDS.Text = (Total1 + Total2 + Total3 + Total4) * 20 / 100 + (Total1 + Total2 + Total3 + Total4)
            Form1.txtDDS.Text = totaldds
            ' FormatText reads back the boxes filled above, so it has to run after them.
            FormatText()
        Else
            ' Shown when any price box is empty. Nothing is recalculated, so the previous results
            ' stay on the form.
            MsgBox("Не са въведени ед. цени за квтч!", vbCritical, "Електромер")
        End If


    End Function
    Public Function ClearText() As Integer
        Form1.txtDN.Text = ""
        Form1.txtDS.Text = ""
        Form1.txtNN.Text = ""
        Form1.txtNS.Text = ""

        Form1.txtDDif.Text = ""
        Form1.txtNDif.Text = ""

        Form1.txtDDS.Text = ""
        ' A ticked discount gets empty boxes for the user to fill. An unticked one gets "0", so
        ' the discount adds nothing.
        If Form1.CheckBox1.Checked = True Then
            Form1.txtEd.Text = ""
            Form1.txtPriceE1.Text = ""
        Else
            Form1.txtEd.Text = "0"
            Form1.txtPriceE1.Text = "0"
        End If
        If Form1.CheckBox2.Checked = True Then
            Form1.txtEn.Text = ""
            Form1.txtPriceE2.Text = ""
        Else
            Form1.txtEn.Text = "0"
            Form1.txtPriceE2.Text = "0"
        End If

        Form1.txtTotalEnergy.Text = ""

        Form1.txtPriceD.Text = ""
        Form1.txtPriceN.Text = ""

        Form1.txtPriceEnd1.Text = ""
        Form1.txtPriceEnd2.Text = ""
        Form1.txtPriceEnd3.Text = ""
        Form1.txtPriceEnd4.Text = ""
        Form1.txtTotalPrice.Text = ""
        Form1.txtPriceDDS.Text = ""

        ' Resets the status label to its base text.
        Form1.ToolStripStatusLabel1.Text = "Цени на:"
    End Function
    ''' <summary>
    ''' Reads each result box back as text and rewrites it in place. Per-line amounts get 5
    ''' decimals, and the sums and VAT get 2.
    ''' </summary>
    Public Function FormatText() As Integer
        DecimalNumber1 = Form1.txtPriceEnd1.Text
        DecimalNumber2 = Form1.txtPriceEnd2.Text
        DecimalNumber3 = Form1.txtPriceEnd3.Text
        DecimalNumber4 = Form1.txtPriceEnd4.Text
        DecimalNumber5 = Form1.txtTotalPrice.Text
        DecimalNumber6 = Form1.txtPriceDDS.Text
        DecimalNumber8 = Form1.txtDDS.Text

        Form1.txtPriceEnd1.Text = FormatNumber(DecimalNumber1, 5, , , )
        Form1.txtPriceEnd2.Text = FormatNumber(DecimalNumber2, 5, , , )
        Form1.txtPriceEnd3.Text = FormatNumber(DecimalNumber3, 5, , , )
        Form1.txtPriceEnd4.Text = FormatNumber(DecimalNumber4, 5, , , )
        Form1.txtTotalPrice.Text = FormatNumber(DecimalNumber5, 2, , , )
        Form1.txtPriceDDS.Text = FormatNumber(DecimalNumber6, 2, , , )
        Form1.txtDDS.Text = FormatNumber(DecimalNumber8, 2, , , )
    End Function
    ''' <summary>
    ''' Rewrites TextBox4 and TextBox5 in place with 5 decimals, the same way FormatText does.
    ''' </summary>
    Public Function FormatText2() As Integer
        DecimalNumber9 = Form1.TextBox4.Text
        Form1.TextBox4.Text = FormatNumber(DecimalNumber9, 5, , , )

        DecimalNumber10 = Form1.TextBox5.Text
        Form1.TextBox5.Text = FormatNumber(DecimalNumber10, 5, , , )
    End Function
    Public Function Save() As Integer

        ' The readings come from the fields set by the last GetData, not from the current text of
        ' the boxes.
        Savedata = "Показания дневна - ново:  " & energy1 & vbNewLine
        Savedata = Savedata & "Показания дневна - старо: " & energy2 & vbNewLine
        Savedata = Savedata & "Показания нощна - ново:   " & energy3 & vbNewLine
        Savedata = Savedata & "Показания нощна - старо:  " & energy4 & vbNewLine
        Savedata = Savedata & "Общо консумирани /Д+Н/: " & energyAll & " квтч" & vbNewLine
        ' energytotal1 here is already reduced by the discounted units, so this line lists only
        ' the kWh charged at price1.
        Savedata = Savedata & "Консумирана ел. енергия /дневна/: " & energytotal1 & " квтч  X " & price1 & " лв  = " & Total1 & vbNewLine
        Savedata = Savedata & "Консумирана ел. енергия /нощна/:  " & energytotal2 & " квтч  X " & price2 & " лв  = " & Total2 & vbNewLine
        If Form1.CheckBox1.Checked = True Then
            ' energyprem1 is the value after Calculate capped it at the day consumption.
            Savedata = Savedata & "Отстъпка за първите квтч /дневни/: " & energyprem1 & " квтч  X " & priceE1 & " лв = " & Total3 & vbNewLine
        End If
        If Form1.CheckBox2.Checked = True Then
            Savedata = Savedata & "Отстъпка за първите квтч /нощни/: " & energyprem2 & " квтч  X " & priceE2 & " лв  = " & Total4 & vbNewLine
        End If
        Savedata = Savedata & "-----------------" & vbNewLine
        ' These totals are taken from the text boxes, so they appear exactly as FormatText rounded
        ' them.
        Savedata = Savedata & "Общо цена /без ДДС/: " & Form1.txtTotalPrice.Text & " лв" & vbNewLine
        Savedata = Savedata & "ДДС 20%: " & Form1.txtDDS.Text & " лв" & vbNewLine
        Savedata = Savedata & "Общо цена с ДДС: " & Form1.txtPriceDDS.Text & " лв"
        Dim saveFileDialog1 As New SaveFileDialog
        saveFileDialog1.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        saveFileDialog1.DefaultExt = "txt"
        ' Cancelling the dialog writes nothing. StreamWriter replaces any existing file of that
        ' name, and WriteLine adds a final line break after the report.
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim sw As New System.IO.StreamWriter(saveFileDialog1.FileName)
            sw.WriteLine(Savedata)
            sw.Close()
        End If
    End Function
End Module
