Imports System.Reflection
Imports Xunit

Public Class HydCalcTests

    ''' <summary>
    ''' Technology text shared by several tests. It must match a Production_Technology value that
    ''' the form lists.
    ''' </summary>
    Private Const Reformation As String = "Steam Methane Reformation"

    ''' <summary>
    ''' Showing the form matters. WinForms reports Visible as False for any control whose parent
    ''' form has not been shown, so the visibility asserts would fail on a hidden form.
    ''' </summary>
    Private Shared Function Start() As Global.HydCalc.HydCalc
        Dim form As New Global.HydCalc.HydCalc()
        form.Show()
        Return form
    End Function

    ' A user's pick: the index, then the event that the pick raises.
    Private Shared Sub Pick(box As ComboBox, text As String)
        ' FindStringExact returns -1 for text that is not listed, and that clears the selection
        ' rather than throwing.
        box.SelectedIndex = box.FindStringExact(text)
        ' Setting SelectedIndex raises only SelectedIndexChanged. SelectionChangeCommitted fires
        ' only on user input, so the protected raiser is invoked by reflection.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The technology is picked first because that pick fills ComboBox6 with its feedstock prices.
    ''' A feedstock picked earlier would not be found.
    ''' </summary>
    Private Shared Sub Choose(form As Global.HydCalc.HydCalc, technology As String, feedstock As String, amount As String)
        Pick(form.ComboBox4, technology)
        Pick(form.ComboBox6, feedstock)
        form.TextBox1.Text = amount
    End Sub

    ' Runs the action, closes each message box it shows and returns their texts.
    Private Shared Function Messages(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        ' Created before the action runs so that it can tick while a modal message box runs its
        ' own message loop on this thread.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' A snapshot is taken with ToList because Close removes forms from OpenForms
                ' during the loop.
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' Only forms with a private msgbox_text field count as message boxes. Other
                    ' open forms, including the form under test, are left alone.
                    Dim field = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If field IsNot Nothing Then
                        texts.Add(CStr(field.GetValue(box)))
                        box.Close()
                    End If
                Next
            End Sub
        timer.Start()
        ' PerformClick returns only after every box it showed has been closed by the timer, so the
        ' texts are complete when the timer stops.
        action()
        timer.Stop()
        timer.Dispose()
        Return texts
    End Function

    <Fact>
    Public Sub StartListsEachTechnologyNonePicked()
        Using form = Start()
            ' The combo is data bound, so each item is a DataRowView and is read by column name.
            Dim items = form.ComboBox4.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("Production_Technology")))
            Assert.Equal({Reformation, "Conventional Electrolysis using nuclear electricity", "Coal Gasification",
                          "Biomass Gasification", "Electrolysis using wind electricity"}, items)
            Assert.Equal(-1, form.ComboBox4.SelectedIndex)
            Assert.False(form.ComboBox6.Visible)
            Assert.False(form.Calculate.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub PickingTechnologyListsItsFeedstockPrices()
        Using form = Start()
            Pick(form.ComboBox4, "Coal Gasification")
            ' Only the two coal prices appear, so the list is filtered by the chosen technology.
            Dim items = form.ComboBox6.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("Feedstock_Price")))
            Assert.True(form.ComboBox6.Visible)
            Assert.Equal({"Coal 40 $/tonne", "Coal 80 $/tonne"}, items)
            Assert.Equal(-1, form.ComboBox6.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub PickingFeedstockPriceAsksForAmount()
        Using form = Start()
            Choose(form, Reformation, "Natural gas 3 $/MMBtu", "")
            Assert.True(form.TextBox1.Visible)
            Assert.True(form.ComboBox3.Visible)
            ' Choosing a feedstock preselects kg as the unit.
            Assert.Equal("kg", form.ComboBox3.Text)
            Assert.True(form.Calculate.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CalculateGivesCostAndCO2PerUnit()
        Using form = Start()
            ' Natural gas 3 $/MMBtu: 1.5 $ and 10 kg CO2 per kg of hydrogen.
            For Each c In {("10", "kg", 10.0), ("1", "tonne", 1000.0), ("1420", "MJ", 10.0)}
                Choose(form, Reformation, "Natural gas 3 $/MMBtu", c.Item1)
                ' Per kg of hydrogen, the expected results are 1.5 $ and 10 kg CO2. For 1 tonne
                ' the factor is 1000, giving $ 1,500.0 and 10,000.0 kg. The test treats 1420 MJ as
                ' 10 kg, giving $ 15.0 and 100.0 kg.
                form.ComboBox3.Text = c.Item2
                form.Calculate.PerformClick()
                Assert.Equal("$ " & FormatNumber(1.5 * c.Item3, 1), form.TextBox2.Text)
                Assert.Equal(FormatNumber(10 * c.Item3, 1) & " kg", form.TextBox5.Text)
            Next
            ' Non-numeric amount: exactly one message box and no other.
            form.TextBox1.Text = "ten"
            Assert.Equal({"Please enter a number"}, Messages(AddressOf form.Calculate.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub AdjustedPriceUsesFormulaOnlyForThreeTechnologies()
        Using form = Start()
            For Each c In {(Reformation, "Natural gas 3 $/MMBtu", "6", "$ 17.8"),
                           ("Conventional Electrolysis using nuclear electricity", "Electricity 0.03 $/kWh", "1", "$ 654.5"),
                           ("Coal Gasification", "Coal 40 $/tonne", "100", "$ 23.7")}
                Choose(form, c.Item1, c.Item2, "10")
                ' An empty TextBox6 gives no warning. The click still makes TextBox6 visible for a
                ' modified price.
                Assert.Empty(Messages(AddressOf form.Calculate.PerformClick))
                Assert.True(form.TextBox6.Visible)
                form.TextBox6.Text = c.Item3
                Assert.Equal({"A modified price is used, which might reduce acuracy of estimation"}, Messages(AddressOf form.Calculate.PerformClick))
                Assert.Equal(c.Item4, form.TextBox2.Text)
                ' A modified price marks the feedstock combo in Tomato and shows one warning.
                Assert.Equal(Color.Tomato, form.ComboBox6.BackColor)
            Next
            form.TextBox6.Text = "abc"
            Assert.StartsWith("Error:", Messages(AddressOf form.Calculate.PerformClick).Single())
            ' A failed adjustment clears the cost instead of leaving the previous value.
            Assert.Equal("", form.TextBox2.Text)
            ' Biomass is outside the formula's technologies. The modified price is cleared and
            ' hidden, and the base price is used: 10 kg at 1.8 $ gives $ 18.0.
            Choose(form, "Biomass Gasification", "Biomass 40 $/dry tonne", "10")
            form.TextBox6.Text = "5"
            Assert.Empty(Messages(AddressOf form.Calculate.PerformClick))
            Assert.False(form.TextBox6.Visible)
            Assert.Equal("", form.TextBox6.Text)
            Assert.Equal("$ 18.0", form.TextBox2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CO2TaxAddsRowAndUserTaxOnce()
        Using form = Start()
            ' 2.337 $ and 10 kg CO2 per kg, with a row CO2_Tax of 90 $/tonne.
            Choose(form, Reformation, "Natural gas 12 $/MMBtu, EU emissions trading", "100")
            form.Calculate.PerformClick()
            form.TextBox3.Text = "50"
            ' Two clicks give the same total, so the taxes are not added cumulatively. 233.7 + (90
            ' + 50) $/tonne × 10 kg CO2/kg × 100 kg × 0.001 tonne/kg = 373.7.
            For i = 1 To 2
                form.Button1.PerformClick()
                Assert.Equal("$ " & FormatNumber(233.7 + (90 + 50) * 10 * 100 * 0.001, 1), form.TextBox4.Text)
            Next
            ' A bad modified price also breaks the tax total and clears it.
            form.TextBox6.Text = "abc"
            Assert.StartsWith("Error:", Messages(AddressOf form.Button1.PerformClick).Single())
            Assert.Equal("", form.TextBox4.Text)
            form.TextBox6.Clear()
            ' TextBox6 was cleared first, so only the invalid tax text triggers a message.
            form.TextBox3.Text = "fifty"
            Assert.Equal({"Please enter a number if you want to calculate the production cost including a CO2 tax"}, Messages(AddressOf form.Button1.PerformClick))
            Assert.Equal("", form.TextBox4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CalculationShowsMoreInfoLink()
        Using form = Start()
            Choose(form, "Biomass Gasification", "Biomass 40 $/dry tonne", "10")
            form.Calculate.PerformClick()
            Assert.True(form.LinkLabel1.Visible)
            ' Any completed calculation reveals the link, biomass included.
            Assert.Equal("Click here to get more info.", form.LinkLabel1.Text)
        End Using
    End Sub

End Class
