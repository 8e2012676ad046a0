Imports SOLVEVIK.Values
Imports SOLVEVIK.Values.GlobalVariables
Imports Xunit

''' <summary>The GlobalVariables conversions in the three call forms the forms use.</summary>
Public Class UnitTests
    Implements IDisposable

    Public Sub New()
        UnDic.Clear()
        ' Keys are the upper-case form name and unit type. A displayed value is multiplied by
        ' CoefToMultiple and then has CoefToAdd added.
        UnDic.Add("FRMTEST 3", New Un With {.IdUn = 32, .IdUnType = 3, .CoefToMultiple = 1.8, .CoefToAdd = 32})
        UnDic.Add("FRMTEST 2", New Un With {.IdUn = 22, .IdUnType = 2, .CoefToMultiple = 1 / 3600.0, .CoefToAdd = 0})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UnDic.Clear()
    End Sub

    <Fact>
    Public Sub Display_And_Input_AreInverse()
        ' 20 × 1.8 + 32 = 68. The input form reverses it, (68 - 32) / 1.8 = 20, rounded because of
        ' double arithmetic.
        Assert.Equal(68D, Temperature(20D, 3, 3, Nothing, Nothing, "FRMtest"))
        Assert.Equal(20D, Math.Round(Temperature("68", 3, 3, Nothing, "FRMtest", Nothing), 10))
        Assert.Equal(1D, Math.Round(Flow(3600.0, 2, 2, Nothing, Nothing, "FRMtest"), 10))
        Assert.Equal(3600D, Math.Round(Flow("1", 2, 2, Nothing, "FRMtest", Nothing), 6))
    End Sub

    <Fact>
    Public Sub ExplicitUnit_And_UnknownForm()
        Dim kelvin As New Un With {.IdUn = 33, .IdUnType = 3, .CoefToMultiple = 1, .CoefToAdd = 273.15}
        ' The explicit Un is used without a form name: 20 × 1 + 273.15 = 293.15.
        Assert.Equal(293.15D, Temperature(20, 3, 33, kelvin, Nothing, Nothing))
        ' A form with no unit for the type keeps the value as it is.
        Assert.Equal(35.088D, Pressure(35.088D, 4, 4, Nothing, Nothing, "FRMother"))
        ' FRMtest has no unit for type 18, and DBNull gives 0.
        Assert.Equal(0D, Power(DBNull.Value, 18, 18, Nothing, Nothing, "FRMtest"))
    End Sub
End Class
