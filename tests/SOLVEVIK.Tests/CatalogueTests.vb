Imports SOLVEVIK.Module
Imports SOLVEVIK.Values
Imports Xunit

''' <summary>
''' The shipped catalogue through the selection procedures, called with the arguments FRMselection
''' gives them (NJOB from the series value, Ro, Hz 60, all sizes).
''' </summary>
<Collection("Catalogue")>
Public Class CatalogueTests

    <Fact>
    Public Sub Procedure0_RLDQ_FindsTheSizesAroundTheDutyPoint()
        Dim dt = New CLSselection().CalculateProcedure0(1, 3000D, 1.205D, 35.088D, 60, Nothing, False, "3")
        Assert.Equal({"280", "315", "355", "400"}, (From r As DataRow In dt.Rows Order By CInt(CStr(r("CHARS"))) Select CStr(r("CHARS"))).ToArray)
        ' The smaller the fan, the faster it turns for the same duty.
        Dim r2 = (From r As DataRow In dt.Rows Order By CInt(CStr(r("CHARS"))) Select CDbl(r("R2"))).ToArray
        Assert.True(r2(0) > r2(1) AndAlso r2(1) > r2(2) AndAlso r2(2) > r2(3))
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.InRange(CDbl(r("REND")), 0.5, 0.9))
    End Sub

    <Fact>
    Public Sub Procedure1_TableDriven_GivesMotorRows()
        Dim dt = New CLSselection().CalculateProcedure1(2, 5000D, 1.205D, 60, Nothing)
        Assert.Equal(4, dt.Rows.Count)
    End Sub

    <Fact>
    Public Sub Procedure2_JetFans_GivesRowsInsideTheFlowWindow()
        Dim dt = New CLSselection().CalculateProcedure2(3, 5000D, 1.205D, 60, Nothing)
        Assert.Equal(2, dt.Rows.Count)
        ' Narrowing the velocity window around the jet velocity drops rows.
        Dim savedPos = Variables.Vd_Pos, savedNeg = Variables.Vd_Neg
        Try
            Variables.Vd_Pos = 0 : Variables.Vd_Neg = 0
            Assert.Equal(0, New CLSselection().CalculateProcedure2(3, 5000D, 1.205D, 60, Nothing).Rows.Count)
        Finally
            Variables.Vd_Pos = savedPos : Variables.Vd_Neg = savedNeg
        End Try
    End Sub

    <Fact>
    Public Sub Procedure3_Axial_FindsTheBladeAngle()
        Dim dt = New CLSselection().CalculateProcedure3(4, 7500D, 1.205D, 21D, 60, Nothing, "4", 0, 0)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("500", CStr(dt.Rows(0)("CHARS")))
    End Sub

    <Fact>
    Public Sub WrongPassword_DoesNotOpenTheCatalogue()
        Dim saved = Variables.CONSQLite
        Try
            Assert.True(New CLSselection().GetFanType().Rows.Count > 0)
            Variables.CONSQLite = saved.Replace("SOLVEVIK_Catalogue_2026", "wrong")
            Assert.Equal(0, New CLSselection().GetFanType().Rows.Count)
        Finally
            Variables.CONSQLite = saved
        End Try
    End Sub

End Class
