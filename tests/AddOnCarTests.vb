Imports System.Reflection
Imports System.Reflection.Emit

''' <summary>Editions and add-on cars: Get_Parameter over a DRSS.INI and a folder of car files
''' (the stand-in car built from stubs/drd), and the state that S and T editions save.</summary>
<TestFixture> Public Class AddOnCarTests
    ''' <summary>A new folder holding the stand-in car as NAME.DRD and the given NAME.INI.</summary>
    Private Function Garage(ByVal name As String, ByVal carIni As String) As String
        ' Each call makes a fresh folder, so no test sees another's car files. CAR.DRD must
        ' already be in the test directory.
        Dim folder As String = TempName()
        Directory.CreateDirectory(folder)
        ' The car file and its INI share one base name, and that name is what [CARS] PARAMETER1
        ' refers to.
        IO.File.Copy(Path.Combine(TestContext.CurrentContext.TestDirectory, "CAR.DRD"), Path.Combine(folder, name & ".DRD"))
        IO.File.WriteAllText(Path.Combine(folder, name & ".INI"), carIni)
        Return folder
    End Function

    Private Function DrssIni(ByVal ver As String, ByVal folder As String, Optional ByVal more As String = "") As String
        ' Lines are joined with vbLf. The more text is spliced in just before [DRD], so it must
        ' end with its own vbLf. PARAMETER1=MYCAR names the add-on car for the first slot, and
        ' [DRD] PATH says which folder holds it.
        Return "[DRSS]" & vbLf & "VER=" & ver & vbLf & more & "[DRD]" & vbLf & "PATH=" & folder & vbLf & "[CARS]" & vbLf & "PARAMETER1=MYCAR" & vbLf
    End Function

    <Test> Public Sub AnAddOnCarTakesTheFirstSlotWithItsIniOverrides()
        Dim folder As String = Garage("MYCAR", "[CARS]" & vbLf & "NAME=RED DEVIL" & vbLf & "LOVE=80" & vbLf)
        ' VER splits into an edition letter and a number: S3.10 gives "S" and 3.1. COUNT=3 gives
        ' three slots: the add-on car in slot 0 and built-in cars after it.
        UseIni(DrssIni("S3.10", folder, "COUNT=3" & vbLf))
        Assert.AreEqual("S", Parameter.drss_ver)
        Assert.AreEqual(3.1, Parameter.drss_ver_no, 0.0001)
        Assert.AreEqual({"RED DEVIL", "TYPE AZ", "TYPE BT"}, Parameter.car_name.Take(3).ToArray())
        ' LOVE=80 in MYCAR.INI replaces the car file's 25. Speed 6 comes from the car file because
        ' the INI sets no speed.
        Assert.AreEqual(80, Parameter.car_love(0))
        Assert.AreEqual(6, Parameter.car_speed(0))
        ' Palette column 2 holds the car file's car_palette(2), a plain magenta picture.
        Assert.AreEqual(Color.Magenta.ToArgb(), Parameter.Palette(0, 2).GetPixel(0, 0).ToArgb())
        ' No CHAR is stored, so the run count starts at zero and is raised by one when the car is
        ' read.
        Assert.AreEqual(1, Parameter.car_run(0))
    End Sub

    <Test> Public Sub ARespawnSavesTheOutgoingCarsState()
        Dim folder As String = Garage("MYCAR", "[CARS]" & vbLf & "NAME=RED DEVIL" & vbLf)
        UseIni(DrssIni("T3.02", folder))
        Parameter.Sharing_Sub_No(0) = -1
        Parameter.car_dirt(0) = 12.5
        Using car As New Frm_Car()
            ' A respawn writes the outgoing car's state to its INI. LOVE and PAIN carry the car
            ' file's 25 and 20, and DIRT carries the 12.5 set above.
            CallPrivate(car, "CarReSet")
        End Using
        Dim saved As String = Path.Combine(folder, "MYCAR.INI")
        Assert.AreEqual("25", Ini.GetIni("CARS", "LOVE", "", saved))
        Assert.AreEqual("12.5", Ini.GetIni("CARS", "DIRT", "", saved))
        Assert.AreEqual("20", Ini.GetIni("CARS", "PAIN", "", saved))
        Assert.AreEqual("100", Ini.GetIni("CARS", "FUELMAX", "", saved))
        ' CHAR holds three 4-digit hex fields: runs, washes and restores. All are zero here
        ' because the T edition leaves the counts at zero.
        Assert.AreEqual("000000000000", Ini.GetIni("CARS", "CHAR", "", saved))
    End Sub

    <Test> Public Sub TheCountsAreSavedAsThreeHexFieldsAndReadBack()
        Dim folder As String = Garage("MYCAR", "")
        UseIni(DrssIni("S3.02", folder))
        ' Each count becomes four hex digits: &H12 → "0012", &H345 → "0345", 7 → "0007". Joined in
        ' that order they give "001203450007".
        Parameter.car_run(0) = &H12
        Parameter.car_wash(0) = &H345
        Parameter.car_restor(0) = 7
        Parameter.Put_DrdIniFile(0)
        Assert.AreEqual("001203450007", Ini.GetIni("CARS", "CHAR", "", Path.Combine(folder, "MYCAR.INI")))
        ' Reading the file back raises the run count by one (&H12 → &H13). The wash and restore
        ' counts return unchanged.
        Parameter.Get_Parameter()
        Assert.AreEqual({&H13, &H345, 7}, {Parameter.car_run(0), Parameter.car_wash(0), Parameter.car_restor(0)})
    End Sub

    ''' <summary>
    ''' Under S, DIRT=50, PAIN=60 and the CHAR run field 0005 (plus one on reading, so 6) are taken.
    ''' Under T, the car file's dirt 10 and pain 20 are kept and runs stay 0. The NAME override
    ''' applies in both editions.
    ''' </summary>
    <TestCase("S", 50.0F, 60.0F, 6)>
    <TestCase("T", 10.0F, 20.0F, 0)>
    Public Sub OnlyTheSEditionReadsTheSavedCountsDirtAndPain(ByVal edition As String, ByVal dirt As Single, ByVal pain As Single, ByVal runs As Integer)
        Dim folder As String = Garage("MYCAR", "[CARS]" & vbLf & "NAME=OLD ONE" & vbLf & "DIRT=50" & vbLf & "PAIN=60" & vbLf & "CHAR=000500000000" & vbLf)
        UseIni(DrssIni(edition & "3.02", folder))
        Assert.AreEqual("OLD ONE", Parameter.car_name(0))
        Assert.AreEqual({dirt, pain}, {Parameter.car_dirt(0), Parameter.car_pain(0)})
        Assert.AreEqual(runs, Parameter.car_run(0))
    End Sub

    ''' <summary>
    ''' L gives 5 cars. F and T give 2. S takes COUNT (4 here). F ignores COUNT=4. An unknown letter
    ''' X falls back to L and 5 cars.
    ''' </summary>
    <TestCase("L3.02", "", "L", 5)>
    <TestCase("F3.02", "COUNT=4", "F", 2)>
    <TestCase("S3.02", "COUNT=4", "S", 4)>
    <TestCase("T3.02", "", "T", 2)>
    <TestCase("X3.02", "COUNT=4", "L", 5)>
    Public Sub TheEditionLetterSetsTheCarCount(ByVal ver As String, ByVal count As String, ByVal edition As String, ByVal cars As Integer)
        ' The folder holds only OTHER.DRD, so MYCAR has no car file. The edition still stands
        ' because the folder itself exists.
        UseIni(DrssIni(ver, Garage("OTHER", ""), count & vbLf))
        Assert.AreEqual(edition, Parameter.drss_ver)
        Assert.AreEqual(cars, Parameter.car_select_count)
    End Sub

    ''' <summary>
    ''' The stored number only counts when it is above 3.02. S3.10 gives 3.1, while S3.00 and a bare
    ''' "S" both give 3.02.
    ''' </summary>
    <TestCase("S3.10", 3.1)>
    <TestCase("S3.00", 3.02)>
    <TestCase("S", 3.02)>
    Public Sub TheStoredVersionCanRaiseTheVersionButNotLowerIt(ByVal ver As String, ByVal number As Double)
        UseIni(DrssIni(ver, Garage("OTHER", "")))
        Assert.AreEqual(number, Parameter.drss_ver_no, 0.0001)
    End Sub

    ''' <summary>
    ''' Both a missing [DRD] section and a PATH that does not exist force L with 5 cars, whatever
    ''' VER says.
    ''' </summary>
    <Test> Public Sub AMissingCarFolderForcesTheLEdition()
        UseIni("[DRSS]" & vbLf & "VER=S3.02" & vbLf)
        Assert.AreEqual("L", Parameter.drss_ver)
        UseIni(DrssIni("S3.02", TempName()))
        Assert.AreEqual("L", Parameter.drss_ver)
        Assert.AreEqual(5, Parameter.car_select_count)
    End Sub

    <Test> Public Sub ACarFileOfAnotherVersionLeavesTheBuiltInCar()
        Dim folder As String = Garage("OTHER", "")
        ' A car file whose Set_Parameter sets ver to 2.
        Dim file As New AssemblyName("drdv2")
        ' Save access with the garage as directory lets builder.Save write the assembly straight
        ' into the folder.
        Dim builder As AssemblyBuilder = AppDomain.CurrentDomain.DefineDynamicAssembly(file, AssemblyBuilderAccess.Save, folder)
        ' The module file name matches the name given to Save, so the whole assembly lands in the
        ' one file MYCAR.DRD.
        Dim parameters As TypeBuilder = builder.DefineDynamicModule("drdv2", "MYCAR.DRD").DefineType("drd.Parameters", TypeAttributes.Public)
        Dim ver As FieldBuilder = parameters.DefineField("ver", GetType(Integer), FieldAttributes.Public)
        parameters.DefineDefaultConstructor(MethodAttributes.Public)
        Dim code As ILGenerator = parameters.DefineMethod("Set_Parameter", MethodAttributes.Public, Nothing, Type.EmptyTypes).GetILGenerator()
        ' The emitted body is this.ver = 2 followed by return.
        code.Emit(OpCodes.Ldarg_0) : code.Emit(OpCodes.Ldc_I4_2) : code.Emit(OpCodes.Stfld, ver) : code.Emit(OpCodes.Ret)
        parameters.CreateType()
        builder.Save("MYCAR.DRD")
        UseIni(DrssIni("S3.02", folder))
        ' A car file whose ver is not 1 is passed over, so slot 0 keeps the first built-in car.
        Assert.AreEqual("TYPE HEDGEHOG SPEC", Parameter.car_name(0))
    End Sub
End Class
