' Estimates the cost and CO2 output of producing hydrogen, using rows from the local SQLite file
' Data.db. On load, each line of Recipie.txt is run as SQL against that file, and the technology
' list is then filled. Choosing a technology fills the feedstock price list with that technology's
' prices. Choosing a price reveals the amount and unit inputs. Calculate_Click looks up the
' matching row and keeps price, amount1, CO2_Prod, CO2_Tax and URL in fields, which Button1_Click
' and LinkLabel1_LinkClicked later read.
Imports System.Data.SQLite
Imports System.IO
Public Class HydCalc

    ''' <summary>
    ''' amount1 is the entered amount times unit, so every later figure is per kg of hydrogen; unit
    ''' starts at 0 and is set by Calculate_Click.
    ''' </summary>
    Dim amount1 As Double = 0
    Dim method1 As Double = 1
    Dim unit As Double = 0
    Dim URL As String
    Dim price As Double
    ''' <summary>
    ''' Loaded from the matched row on every successful calculation, then raised by the user's extra
    ''' tax in Button1_Click.
    ''' </summary>
    Dim CO2_Tax As Double
    Dim CO2_Prod As Double
    Dim price_change As Decimal
    Dim Technology As String
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Reset before binding so no technology counts as chosen yet.
        ComboBox4.SelectedIndex = -1
        ComboBox3.SelectedIndex = 0

        ' Result and input controls stay hidden until the selections that feed them have been
        ' made.
        Label5.Visible = False
        TextBox2.Visible = False
        LinkLabel1.Visible = False
        Button1.Visible = False
        Calculate.Visible = False
        TextBox3.Visible = False
        TextBox4.Visible = False
        Label6.Visible = False
        Label1.Visible = False
        Label7.Visible = False
        Label9.Visible = False
        TextBox6.Visible = False
        TextBox1.Visible = False
        ComboBox3.Visible = False
        ComboBox6.Visible = False
        Label8.Visible = False
        TextBox5.Visible = False
        ComboBox6.SelectedIndex = -1
        Label4.Visible = False
        'Values for ComboBox4

        Using cn As New SQLiteConnection("URI=file:Data.db")
            cn.Open()

            Using cmd As New SQLiteCommand(cn)

                ' Each line is executed as one separate statement, so no SQL statement in the file
                ' may span lines; it runs on every load and has no Try around it.
                For Each line In File.ReadAllLines(My.Application.Info.DirectoryPath & "\Recipie.txt")
                    cmd.CommandText = line
                    cmd.ExecuteNonQuery()
                Next

            End Using

            cn.Close()

        End Using

        ' The connection is never opened here; the adapter's Fill opens and closes it itself.
        Dim cn4 As New SQLiteConnection("URI=file:Data.db")

        Dim strSQL As String = "SELECT DISTINCT [Production_Technology] " & 'distinct removes the duplicates from the table
        "FROM [Table]"
        Dim da As New SQLiteDataAdapter(strSQL, cn4)
        Dim ds As New DataSet()

        da.Fill(ds, "product")

        ' Binding a DataSource selects the first row, so the index is cleared again afterwards,
        ' and the user must commit a choice to raise SelectionChangeCommitted.
        With ComboBox4
            .SelectedIndex = -1
            .DataSource = ds.Tables("product")
            .DisplayMember = "Production_Technology"
            .ValueMember = "Production_Technology"
        End With

        ComboBox4.SelectedIndex = -1
    End Sub

    'Values for ComboBox6

    Private Sub ComboBox4_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox4.SelectionChangeCommitted
        ' A new technology invalidates earlier results and any custom feedstock price, so these
        ' are cleared before the price list is rebuilt.
        TextBox2.Clear()
        TextBox5.Clear()
        TextBox4.Clear()
        Label9.Visible = False
        TextBox6.Visible = False
        TextBox6.Clear()
        ComboBox6.BackColor = Color.White

        If ComboBox4.SelectedIndex >= 0 Then
            Label4.Visible = True
            ComboBox6.Visible = True
            Dim cn As New SQLiteConnection("URI=file:Data.db")
            Dim da As New SQLiteDataAdapter()

            Try

                cn.Open()
                Dim strSQL As String = "SELECT DISTINCT [Feedstock_Price] " & 'distinct removes the duplicates from the table
         "FROM [Table] WHERE ([Production_Technology] = @Production_Technology)"

                Dim cmd As New SQLiteCommand(strSQL, cn)
                da.SelectCommand = cmd
                ' With ValueMember set to Production_Technology, SelectedValue is the technology
                ' text itself.
                cmd.Parameters.Add("@Production_Technology", DbType.AnsiStringFixedLength).Value = ComboBox4.SelectedValue.ToString
                Dim ds As New DataSet()
                da.Fill(ds, "Feedstock_Price")

                With ComboBox6
                    .DataSource = ds.Tables("Feedstock_Price")
                    .DisplayMember = "Feedstock_Price"
                    .ValueMember = "Feedstock_Price"
                End With
            Catch ex As Exception
                MsgBox("Error:" & ex.ToString)
            Finally
                cn.Close()
            End Try

        End If
        ' Runs even when no technology is selected, leaving the price list with no choice so
        ' Calculate cannot reuse a stale one.
        ComboBox6.SelectedIndex = -1

    End Sub

    Private Sub ComboBox6_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox6.SelectionChangeCommitted

        ' Once a price is committed, the unit list is reset to its first entry (unit 1) and the
        ' amount box and Calculate are shown.
        If ComboBox6.SelectedIndex > -1 Then
            ComboBox3.Visible = True
            ComboBox3.SelectedIndex = 0
            TextBox1.Visible = True
            Label1.Visible = True
            Calculate.Visible = True
        End If
    End Sub

    Private Sub Calculate_Click(sender As Object, e As EventArgs) Handles Calculate.Click


        Try 'To catch a wrong calculation value
            ' A failed calculation leaves the outputs empty.
            TextBox2.Clear()
            TextBox5.Clear()
            TextBox4.Clear()
            ' CDbl throws on non-numeric text, which jumps to the outer "Please enter a number"
            ' catch; unit here still holds the previous click's value, and amount1 is recomputed
            ' after unit is set.
            amount1 = CDbl(TextBox1.Text) * unit

            Try 'To make sure there are no calculation problems
                Label5.Visible = True
                TextBox2.Visible = True
                LinkLabel1.Visible = True
                Button1.Visible = True
                TextBox3.Visible = True
                Label7.Visible = True
                Label8.Visible = True
                TextBox5.Visible = True
                Dim cn As New SQLiteConnection("URI=file:Data.db")
                Dim da As New SQLiteDataAdapter()

                Try
                    ' Maps the unit choice to a kg factor; for example, 2 with index 1 gives
                    ' amount1 = 2000. Any other index keeps the previous unit.
                    If ComboBox3.SelectedIndex = 0 Then
                        unit = 1
                    ElseIf ComboBox3.SelectedIndex = 1 Then
                        unit = 1000
                    ElseIf ComboBox3.SelectedIndex = 2 Then
                        ' 142 MJ count as 1 kg, so every later figure stays per kg.
                        unit = 1 / 142
                    End If

                    cn.Open()

                    ' Both filters are string parameters, so the chosen price must match the
                    ' stored text exactly.
                    Dim strSQL As String = "SELECT * " &
             "FROM [Table] WHERE ([Feedstock_Price] = @Feedstock_Price) AND ([Production_Technology] = @Production_Technology)"

                    Dim cmd As New SQLiteCommand(strSQL, cn)
                    da.SelectCommand = cmd

                    Try

                        ' A failed parameter only shows a message; execution continues to Fill.
                        cmd.Parameters.Add("@Feedstock_Price", DbType.AnsiStringFixedLength).Value = ComboBox6.SelectedValue.ToString
                    Catch exc As Exception
                        MsgBox("Please select a Feedstock Price")
                    End Try

                    Try
                        cmd.Parameters.Add("@Production_Technology", DbType.AnsiStringFixedLength).Value = ComboBox4.SelectedValue.ToString
                    Catch exc As Exception
                        MsgBox("Please select a Production Technology")
                    End Try

                    Dim ds As New DataSet()
                    da.Fill(ds, "values")
                    Dim dt As DataTable = ds.Tables(0)

                    amount1 = CDbl(TextBox1.Text) * unit
                    ' This throws when no row matches. The catch below shows the error, and the
                    ' outputs stay empty.
                    Technology = Convert.ToString(dt.Rows(0).Item("Production_Technology"))
                    ' Only these three technologies offer a custom feedstock price in TextBox6;
                    ' for the others it is hidden and cleared, so the override below is skipped.
                    If Technology = "Steam Methane Reformation" Or Technology = "Conventional Electrolysis using nuclear electricity" Or Technology = "Coal Gasification" Then
                        TextBox6.Visible = True
                        Label9.Visible = True
                    Else
                        ComboBox6.BackColor = Color.White
                        TextBox6.Clear()
                        TextBox6.Visible = False
                        Label9.Visible = False
                    End If
                    If Not String.IsNullOrEmpty(TextBox6.Text) Then

                        ' CDec throws on non-numeric text, which is caught below and shown as
                        ' "Error:".
                        price_change = CDec(TextBox6.Text)
                        MsgBox("A modified price is used, which might reduce acuracy of estimation")

                        If Technology = "Conventional Electrolysis using nuclear electricity" Then
                            ' Cost per kg is linear in the custom price; for example, price_change
                            ' 0.1 and amount1 10 give 10 × (6.47 + 0.75) = 72.2, shown as "$
                            ' 72.2".
                            price = (amount1 * (price_change * 64.7 + 0.75))
                            TextBox2.Text = "$ " & FormatNumber(price, 1)
                            URL = dt.Rows(0).Item("URL").ToString
                            LinkLabel1.Text = "Click here to get more info."
                            CO2_Tax = CDbl(dt.Rows(0).Item("CO2_Tax"))
                            CO2_Prod = CDbl(dt.Rows(0).Item("CO2_Prod"))
                            TextBox5.Text = FormatNumber(CO2_Prod * amount1, 1) & " kg"
                            ' Tomato marks that the custom price replaced H_Price; Return skips
                            ' the table path, while Finally still closes the connection.
                            ComboBox6.BackColor = Color.Tomato
                            Return

                        ElseIf Technology = "Steam Methane Reformation" Then
                            ' For example, price_change 10 and amount1 1 give 0.93 + 1.221 =
                            ' 2.151, shown as "$ 2.2".
                            price = (amount1 * (price_change * 0.093 + 1.221))
                            TextBox2.Text = "$ " & FormatNumber(price, 1)
                            URL = dt.Rows(0).Item("URL").ToString
                            LinkLabel1.Text = "Click here to get more info."
                            CO2_Tax = CDbl(dt.Rows(0).Item("CO2_Tax"))
                            CO2_Prod = CDbl(dt.Rows(0).Item("CO2_Prod"))
                            TextBox5.Text = FormatNumber(CO2_Prod * amount1, 1) & " kg"
                            ComboBox6.BackColor = Color.Tomato
                            Return

                        ElseIf Technology = "Coal Gasification" Then
                            ' For example, price_change 100 and amount1 1 give 1.08 + 1.286 =
                            ' 2.366, shown as "$ 2.4".
                            price = amount1 * (price_change * 0.0108 + 1.286)
                            TextBox2.Text = "$ " & FormatNumber(price, 1)
                            URL = dt.Rows(0).Item("URL").ToString
                            LinkLabel1.Text = "Click here to get more info."
                            CO2_Tax = CDbl(dt.Rows(0).Item("CO2_Tax"))
                            CO2_Prod = CDbl(dt.Rows(0).Item("CO2_Prod"))
                            TextBox5.Text = FormatNumber(CO2_Prod * amount1, 1) & " kg"
                            ComboBox6.BackColor = Color.Tomato
                            Return
                        End If

                    End If
                    ' With no custom price, the highlight from an earlier override is removed.
                    If String.IsNullOrEmpty(TextBox6.Text) Then
                        ComboBox6.BackColor = Color.White

                    End If
                    ' Table path: H_Price and CO2_Prod are per-kg figures, scaled by amount1.
                    price = CDbl(dt.Rows(0).Item("H_Price")) * amount1
                    CO2_Prod = CDbl(dt.Rows(0).Item("CO2_Prod"))
                    CO2_Tax = CDbl(dt.Rows(0).Item("CO2_Tax"))

                    TextBox2.Text = "$ " & FormatNumber(price, 1)
                    TextBox5.Text = FormatNumber(CO2_Prod * amount1, 1) & " kg"
                    URL = dt.Rows(0).Item("URL").ToString
                    LinkLabel1.Text = "Click here to get more info."
                Catch ex As Exception
                    MsgBox("Error:" & ex.Message)
                Finally
                    cn.Close()
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox("Please enter a number")
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' URL holds the row from the last successful calculation; before any calculation it is
        ' unset.
        Process.Start(URL)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Calculate runs first so price, amount1 and CO2_Prod match the current inputs. It also
        ' clears TextBox4, so the total must be written after it. An empty TextBox2 means it failed.
        Calculate_Click(sender, New System.EventArgs)
        ' Calculate_Click writes TextBox2 only on success, so an empty TextBox2 means there is no
        ' valid price to extend.
        If TextBox2.Text = "" Then Return

        Try

            ' CO2_Tax was just reloaded from the row by Calculate_Click, so repeated clicks add
            ' the user's tax once rather than piling it up.
            CO2_Tax = CO2_Tax + CDbl(TextBox3.Text)

        Catch ex As Exception
            MsgBox("Please enter a number if you want to calculate the production cost including a CO2 tax")
            Return
        End Try
        TextBox4.Visible = True
        Label6.Visible = True

        TextBox2.BackColor = Color.Yellow
        TextBox2.BorderStyle = BorderStyle.FixedSingle
        ' For example, CO2_Tax 50, CO2_Prod 10, amount1 100 and price 200 give 50 × 10 × 100 ×
        ' 0.001 + 200 = "$ 250.0".
        TextBox4.Text = "$ " & FormatNumber(CO2_Tax * CO2_Prod * amount1 * 0.001 + price, 1)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Restarting reloads the form, which runs Form1_Load again, including the Recipie.txt
        ' statements.
        Application.Restart()
    End Sub
End Class
