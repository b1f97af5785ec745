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

End Class
