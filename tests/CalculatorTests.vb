''' <summary>
''' Tests the calculator dialogs dlgFinancials, dlgConverter and dlgZicZacZoe by filling in their
''' controls, calling their private members through CallPrivate and checking the text the forms then
''' show. The expected values are worked by hand. A payment of 100 on 1000 at 12% a year (1% a
''' month) takes n = -ln(1 - 0.01·1000/100)/ln(1.01) ≈ 10.59 months, shown as "10.6". 2 cups are
''' 0.4732 liters, 1 cubic foot is 957.5 fluid ounces, and 10 miles an hour is 8.69 knots, all
''' compared to 3 decimals. The game tests replay fixed lists of square clicks and check the winner
''' line, txtScore2 and the squares the computer fills. A WinForms timer can only tick while a
''' message loop runs, so the empty-number test does its checking from inside the modal message that
''' the first conversion leaves open; if no message opens, stillShown stays False.
''' </summary>
Public Class CalculatorTests
    Inherits ProgramTest

    <Fact>
    Public Sub TimeToPayCountsThePaymentAsAnOutflow()
        Dim form As New dlgFinancials
        form.txtTimeAmount.Text = "1000"
        form.txtTimeIntRate.Text = "12"
        form.txtTimeMonthPymt.Text = "100"
        CallPrivate(form, "CalculateTimeToPay")
        Assert.Equal("10.6", form.txtTimeMonths.Text)
    End Sub

    <Theory>
    <InlineData("Volume", "Cup(s)", "Liter(s)", 2, 0.4732)>
    <InlineData("Volume", "Cubic Feet", "Fluid Ounce(s)", 1, 957.5)>
    <InlineData("Speed", "Miles/Hour", "Knots/Hour", 10, 8.69)>
    Public Sub ConverterUsesTheRightFactors(category As String, fromUnit As String, toUnit As String, amount As Double, expected As Double)
        Dim form As New dlgConverter
        CallPrivate(form, "InitializeConverters")
        form.cboType.SelectedItem = category
        form.cboFrom.SelectedItem = fromUnit
        form.cboTo.SelectedItem = toUnit
        form.txtNumber.Text = amount.ToString
        CallPrivate(form, "CalculateConversion", Nothing, EventArgs.Empty)
        Assert.Equal(expected, CDbl(form.txtResults.Text), 3)
    End Sub

    <Fact>
    Public Sub LoanCopyTextHoldsTheTermOfThisLoan()
        Dim form As New dlgFinancials
        form.txtLoanAmt.Text = "10000"
        form.txtIntRate.Text = "6"
        form.txtYears.Text = "3"
        CallPrivate(form, "CalculateLoanPayments")
        Dim copyText As String = CStr(GetType(dlgFinancials).GetField("_textDataLoans", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
        Assert.Contains("Term (Months): 36" & Environment.NewLine, copyText)
    End Sub

    <Fact>
    Public Sub EmptyNumberMessageStaysOnScreenWhenLostFocusAndConvertBothCheck()
        Dim form As New dlgConverter
        CallPrivate(form, "InitializeConverters")
        form.cboType.SelectedItem = "Volume"
        form.cboFrom.SelectedItem = "Cup(s)"
        form.cboTo.SelectedItem = "Liter(s)"
        Dim stillShown As Boolean = False
        Dim convertClick As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler convertClick.Tick, Sub()
                                          convertClick.Stop()
                                          CallPrivate(form, "CalculateConversion", Nothing, EventArgs.Empty)
                                          Dim message As dlgMessage = Windows.Forms.Application.OpenForms.OfType(Of dlgMessage).FirstOrDefault
                                          stillShown = message IsNot Nothing AndAlso message.Visible
                                          If message IsNot Nothing Then message.DialogResult = Windows.Forms.DialogResult.OK
                                      End Sub
        convertClick.Start()
        CallPrivate(form, "CalculateConversion", Nothing, EventArgs.Empty)
        Assert.True(stillShown)
    End Sub

    <Fact>
    Public Sub ImageIsSavedInTheFormatOfTheTargetExtension()
        Dim folder As String = NewFolder()
        Dim source As String = Path.Combine(folder, "picture.png")
        Using picture As New Bitmap(8, 8)
            picture.Save(source, Imaging.ImageFormat.Png)
        End Using
        Dim target As String = Path.Combine(folder, "picture.jpg")
        Assert.True(CBool(CallPrivate(New dlgConverter, "ConvertImageFormat", source, Nothing, target, "", False)))
        Assert.Equal({&HFF, &HD8}, File.ReadAllBytes(target).Take(2).Select(Function(b) CInt(b)).ToArray)
    End Sub

    <Fact>
    Public Sub TwoPlayerGameAnnouncesXsLineAtOnce()
        Dim form As New dlgZicZacZoe
        CallPrivate(form, "ClearTicTacToe")
        For Each square As Integer In {0, 3, 1, 4, 8, 5}
            CallPrivate(form, "TTTButton_Click", square)
        Next
        Assert.StartsWith("Player X Wins!", form.lblRun.Text)
        form.Show()
        form.btnTTT2.PerformClick()
        form.Close()
        Assert.Equal("", form.btnTTT2.Text)
        Assert.Equal("1", form.txtScore2.Text)
    End Sub

    <Fact>
    Public Sub ComputerBlocksALineOfX()
        Dim form As New dlgZicZacZoe
        form.chkSystem.Checked = True
        CallPrivate(form, "ClearTicTacToe")
        CallPrivate(form, "TTTButton_Click", 0)
        CallPrivate(form, "TTTButton_Click", 1)
        Assert.Equal("O", form.btnTTT2.Text)
    End Sub

    <Fact>
    Public Sub XsWinningMoveEndsTheGameBeforeTheComputerMovesAndCountsOnce()
        Dim form As New dlgZicZacZoe
        form.chkSystem.Checked = True
        CallPrivate(form, "ClearTicTacToe")
        For Each square As Integer In {0, 4, 6, 2}
            CallPrivate(form, "TTTButton_Click", square)
        Next
        Assert.StartsWith("Player X Wins!", form.lblRun.Text)
        Assert.Equal("1", form.txtScore2.Text)
        Assert.Equal(3, {form.btnTTT1, form.btnTTT3, form.btnTTT5, form.btnTTT7, form.btnTTT8}.Count(Function(b) b.Text = "O"))
    End Sub

End Class
