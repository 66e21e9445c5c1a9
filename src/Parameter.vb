''' <summary>
''' Holds the shared state for two car objects and the per-slot car settings, and loads and saves
''' them through DRSS.INI and per-add-on INI files. Get_Parameter is the entry point. It reads the
''' edition letter, version and options, and picks the slot count. It then calls ReDim_Parameter,
''' Get_Resource and Get_DrdIniFile in that order, because ReDim clears every array, built-in
''' resources fill every slot, and add-on DRD files replace only the slots they load for.
''' Put_Parameter and Put_DrdIniFile write back the options and one slot's saved values, and
''' Get_Area combines every screen's bounds into one covering rectangle.
''' </summary>
Module Parameter
    ' 物体ごとの車番号
    Public Sharing_No(1) As Integer
    ' もう一台の車番号
    Public Sharing_Sub_No(1) As Integer
    ' 車画像の角度
    Public Sharing_Dir(1) As Integer
    ' 旋回方向
    Public Sharing_Turn(1) As Integer
    ' 前回の中心座標
    Public Sharing_OldCenter(1, 1) As Integer
    ' 前回の前輪左座標
    Public Sharing_OldFront_Left(1, 1) As Integer
    ' 前回の前輪右座標
    Public Sharing_OldFront_Right(1, 1) As Integer
    ' 前回の後輪左座標
    Public Sharing_OldRear_Left(1, 1) As Integer
    ' 前回の後輪右座標
    Public Sharing_OldRear_Right(1, 1) As Integer

    ' 中心座標
    Public Sharing_Center(1, 1) As Integer
    ' 前輪左座標
    Public Sharing_Front_Left(1, 1) As Integer
    ' 前輪右座標
    Public Sharing_Front_Right(1, 1) As Integer
    ' 後輪左座標
    Public Sharing_Rear_Left(1, 1) As Integer
    ' 後輪右座標
    Public Sharing_Rear_Right(1, 1) As Integer
    ' ライト座標
    Public Sharing_Light(1, 1) As Integer

    '====================================
    '   DRSS用:DRDファイル名・パレット・色別名称
    '          色別馬力・色別トルク・車重・愛情度・汚れ具合・痛み具合
    '          グリップ・スピード、出走回数・洗車回数・修理回数
    '          難易度・色別燃料・燃料タンク容量
    '       ドライバー用:座標A,B・ヘッドライト座標
    '                     前輪左・前輪右座標、後輪左・後輪右座標
    '          前輪径・後輪径
    '====================================
    ' DRDファイル名
    Public drd_name() As String = New String(My.Resources._car_count) {}
    ' パレット
    Public Palette(My.Resources._car_count, 2) As System.Drawing.Bitmap
    ' 色別名称
    Public car_name() As String = New String(My.Resources._car_count) {}
    ' 色別馬力
    Public car_power(My.Resources._car_count) As Integer
    ' 色別トルク
    Public car_torque(My.Resources._car_count) As Single
    ' 車重
    Public car_weight(My.Resources._car_count) As Single
    ' 愛情度
    Public car_love(My.Resources._car_count) As Single
    ' 汚れ具合
    Public car_dirt(My.Resources._car_count) As Single
    ' 痛み具合
    Public car_pain(My.Resources._car_count) As Single
    ' グリップ
    Public car_grip(My.Resources._car_count) As Integer
    ' スピード
    Public car_speed(My.Resources._car_count) As Integer
    ' 出走回数
    Public car_run(My.Resources._car_count) As Integer
    ' 洗車回数
    Public car_wash(My.Resources._car_count) As Integer
    ' 修理回数
    Public car_restor(My.Resources._car_count) As Integer
    ' 難易度
    Public car_difficulty(My.Resources._car_count) As Integer
    ' 色別燃料
    Public car_fuel(My.Resources._car_count) As Single
    ' 燃料タンク容量
    Public car_fuelmax(My.Resources._car_count) As Single
    ' 座標A-X
    Public C_x(My.Resources._car_count) As Integer
    ' 座標A-Y
    Public C_y(My.Resources._car_count) As Integer
    ' ヘッドライト座標-X
    Public Light_x(My.Resources._car_count) As Integer
    ' ヘッドライト座標-Y
    Public Light_y(My.Resources._car_count) As Integer
    ' 前輪左座標-X
    Public F_Lx(My.Resources._car_count) As Integer
    ' 前輪左座標-Y
    Public F_Ly(My.Resources._car_count) As Integer
    ' 前輪右座標-X
    Public F_Rx(My.Resources._car_count) As Integer
    ' 前輪右座標-Y
    Public F_Ry(My.Resources._car_count) As Integer
    ' 後輪左座標-X
    Public R_Lx(My.Resources._car_count) As Integer
    ' 後輪左座標-Y
    Public R_Ly(My.Resources._car_count) As Integer
    ' 後輪右座標-X
    Public R_Rx(My.Resources._car_count) As Integer
    ' 後輪右座標-Y
    Public R_Ry(My.Resources._car_count) As Integer
    ' 前輪径
    Public f_size(My.Resources._car_count) As Integer
    ' 後輪径
    Public r_size(My.Resources._car_count) As Integer

    'DRD.INIファイル
    Public drd_file_name, drd_ini_file_name As String
    'DRSS.INIファイル
    Public drss_path As String = Application.StartupPath
    ''' <summary>
    ''' The settings file sits beside the executable; every program-option read and write in this
    ''' module goes to this path, while per-car values go to each add-on's own INI.
    ''' </summary>
    Public drss_ini_file As String = drss_path & "\DRSS.INI"
    ''' <summary>
    ''' Counted once when the module initializes, so monitors added or removed later are not
    ''' reflected in screen_count or in Get_Area.
    ''' </summary>
    Public screen_count As Integer = Screen.AllScreens.Length
    ''' <summary>
    ''' An upper bound of screen_count gives one element more than there are screens; Get_Area fills
    ''' indexes 0 to screen_count - 1 only.
    ''' </summary>
    Public screen_x(screen_count), screen_y(screen_count), screen_width(screen_count), screen_height(screen_count) As Integer
    '位置変数
    Public Const _X As Integer = 0
    ''' <summary>
    ''' _X and _Y index the second dimension of the Sharing_ coordinate arrays, so Sharing_Center(n,
    ''' _Y) is the Y of object n.
    ''' </summary>
    Public Const _Y As Integer = 1
    ''' <summary>
    ''' Matches the two elements, 0 and 1, in the first dimension of each Sharing_ array.
    ''' </summary>
    Public Const cars As Integer = 2
    '固定変数
    Public Const drd_version As Integer = 1
    '可変変数 
    'DRD.EXEのバージョン情報
    Private drd_ver As Integer
    'DRSSのバージョン情報
    Public drss_ver As String
    'DRSSのバージョン情報
    Public drss_ver_no As Double
    'DRDパスの存在
    Public drd_check As Boolean
    'エリア
    Public area_x, area_y, area_width, area_height As Integer
    'DRDパス
    Public drd_path As String
    '台数
    Public car_select_count As Integer
    ' One generator for the cars' spawns and turns and the seasons: generators made within one
    ' clock tick share their seed.
    Public rnd As New Random
    '状態フラグ
    Public Running_count, Tiye_Line, Touch_Check, _
           Night_Run, Snow_Run, Sakura_Run, Kouyou_Run As Integer


    '全画面を覆うエリア座標を得る
    Public Sub Get_Area()
        ' First copies each screen's bounds, then widens the area to cover them all; area_width
        ' and area_height end up holding the right and bottom edges (X + Width, Y + Height), not
        ' sizes.
        Dim i As Integer
        For i = 0 To screen_count - 1
            screen_x(i) = Screen.AllScreens(i).Bounds.X
            screen_y(i) = Screen.AllScreens(i).Bounds.Y
            screen_width(i) = Screen.AllScreens(i).Bounds.Width
            screen_height(i) = Screen.AllScreens(i).Bounds.Height
        Next i
        ' area_x and area_y start at 0 and are never reset, so they only move to a negative screen
        ' origin, and repeated calls keep earlier extremes; screens (0,0,1920,1080) and
        ' (-1280,0,1280,1024) give area_x -1280, area_y 0, area_width 1920, area_height 1080.
        For i = 0 To screen_count - 1
            If area_x > screen_x(i) Then area_x = screen_x(i)
            If area_y > screen_y(i) Then area_y = screen_y(i)
            ' Because the right edge is stored, the covered pixel width is area_width - area_x,
            ' e.g. 1920 - (-1280) = 3200 in the example above.
            If area_width < screen_x(i) + screen_width(i) Then area_width = screen_x(i) + screen_width(i)
            If area_height < screen_y(i) + screen_height(i) Then area_height = screen_y(i) + screen_height(i)
        Next i
    End Sub

    'パラメータを得る
    Public Sub Get_Parameter()
        'バージョン
        drss_ver_no = 3.02
        ' VER holds an edition letter followed by a version number and defaults to L3.02 (Trim
        ' removes the leading space Str puts before a positive number); only the first character
        ' is kept here.
        drss_ver = Mid(Ini.GetIni("DRSS", "VER", "L" & Trim(Str(drss_ver_no)), drss_ini_file), 1, 1)
        'Lite版かChange版許可かで編集
        If drss_ver <> "L" And drss_ver <> "F" And drss_ver <> "S" And drss_ver <> "T" Then drss_ver = "L"

        ' The text after the letter is parsed with Val and can only raise drss_ver_no: S3.10 gives
        ' 3.1, while a lower or unparsable number leaves 3.02.
        If drss_ver_no < Val(Mid(Ini.GetIni("DRSS", "VER", "L" & Trim(Str(drss_ver_no)), drss_ini_file), 2)) Then drss_ver_no = Val(Mid(Ini.GetIni("DRSS", "VER", "L" & Trim(Str(drss_ver_no)), drss_ini_file), 2))

        'DRDパス・存在確認
        drd_path = Ini.GetIni("DRD", "PATH", "", drss_ini_file)
        ' Directory.Exists returns False for an empty string, so an absent PATH key also counts as
        ' no DRD folder.
        drd_check = CheckDrdPath(drd_path)
        ' Without the folder no add-on can load, so the edition falls back to L, which also fixes
        ' the slot count at 5 below.
        If drd_check = False Then drss_ver = "L"

        '走行台数
        Running_count = Val(Ini.GetIni("OPTION", "RUN", "1", drss_ini_file))
        'タイヤ跡
        Tiye_Line = Val(Ini.GetIni("OPTION", "TIYE", "0", drss_ini_file))
        '携帯モード
        Touch_Check = Val(Ini.GetIni("OPTION", "TOUCH", "0", drss_ini_file))
        'アニメーション
        Night_Run = Val(Ini.GetIni("OPTION", "NIGHT", "0", drss_ini_file))
        ' Each flag goes through Val, so a missing key gives its default of 0 and a non-numeric
        ' value also gives 0.
        Snow_Run = Val(Ini.GetIni("OPTION", "SNOW", "0", drss_ini_file))
        Sakura_Run = Val(Ini.GetIni("OPTION", "SAKURA", "0", drss_ini_file))
        Kouyou_Run = Val(Ini.GetIni("OPTION", "KOUYOU", "0", drss_ini_file))
        '台数
        If drss_ver = "L" Then
            ' The L edition uses five slots, 0 to 4, which Get_Resource fills with each built-in
            ' car once.
            car_select_count = 5
        ElseIf drss_ver = "F" Then
            ' F uses two slots: slot 0 gets TYPE HEDGEHOG SPEC and slot 1 TYPE AZ, unless add-ons
            ' named for those slots replace them.
            car_select_count = 2
        Else
            '台数
            car_select_count = Val(Ini.GetIni("DRSS", "COUNT", "2", drss_ini_file))
        End If
        '配列の再定義
        ReDim_Parameter()

        'リソースよりパラメータを得る
        Get_Resource()
        'DRDのパラメータを得る
        If drss_ver = "F" Or drss_ver = "S" Or drss_ver = "T" Then
            ' Runs last because ReDim_Parameter clears every slot and Get_Resource refills them;
            ' add-on loading overwrites only slots whose DRD loads with a matching version, so
            ' built-in values stay as the fallback.
            Get_DrdIniFile()
        End If
    End Sub


    'パラメータを保存
    Public Sub Put_Parameter()
        'バージョン
        Ini.PutIni("DRSS", "VER", drss_ver & Trim(Str(drss_ver_no)), drss_ini_file)
        '走行台数
        Ini.PutIni("OPTION", "RUN", Trim(Str(Running_count)), drss_ini_file)
        'タイヤ跡
        Ini.PutIni("OPTION", "TIYE", Trim(Str(Tiye_Line)), drss_ini_file)
        'アニメーション
        Ini.PutIni("OPTION", "NIGHT", Trim(Str(Night_Run)), drss_ini_file)
        ' Only VER, RUN, TIYE and the four animation keys are written here; TOUCH, COUNT and PATH
        ' keep whatever the file already holds. VER is written as letter plus number, e.g. S and
        ' 3.1 give S3.1, the shape Get_Parameter splits.
        Ini.PutIni("OPTION", "SNOW", Trim(Str(Snow_Run)), drss_ini_file)
        Ini.PutIni("OPTION", "SAKURA", Trim(Str(Sakura_Run)), drss_ini_file)
        Ini.PutIni("OPTION", "KOUYOU", Trim(Str(Kouyou_Run)), drss_ini_file)
    End Sub

    'DRD.INIファイルからパラメータを取得
    Public Sub Get_DrdIniFile()
        'cl.CreateInstanceFrom(引数1, 引数2)
        '引数1：DLL Or EXE
        '引数2：名前空間.クラス名
        Dim objectName As String = "drd.Parameters"
        ' Receives a handle to the object created from the add-on assembly; Unwrap below yields
        ' the object itself.
        Dim cl As Runtime.Remoting.ObjectHandle
        Dim i As Integer
        ' Slots are 0-based while the INI keys are 1-based, so slot 0 reads PARAMETER1; a missing
        ' or empty key leaves the slot with its Get_Resource values.
        For i = 0 To car_select_count - 1
            If Ini.GetIni("CARS", "PARAMETER" & Trim(Str(i + 1)), "", drss_ini_file) <> "" Then
                drd_name(i) = Ini.GetIni("CARS", "PARAMETER" & Trim(Str(i + 1)), "", drss_ini_file)
                ' These two names are module-wide and overwritten for each slot with a PARAMETER
                ' key, so after the loop they name the last such slot.
                drd_file_name = drd_path & "\" & drd_name(i) & ".DRD"
                drd_ini_file_name = drd_path & "\" & drd_name(i) & ".INI"
                ' A named add-on whose DRD file does not exist is passed over, keeping the
                ' built-in values for that slot.
                If My.Computer.FileSystem.FileExists(drd_file_name) = True Then

                    'オブジェクト作成
                    Dim instance As Object
                    Try
                        ' Loads the DRD file as an assembly and creates its drd.Parameters type;
                        ' instance is declared As Object, so every member access below is
                        ' late-bound and resolved at run time.
                        cl = Activator.CreateInstanceFrom(drd_file_name, objectName)
                        instance = cl.Unwrap()

                        ' 初期化
                        instance.Set_Parameter()
                    Catch ex As Exception
                        ' A file that fails to load as an add-on leaves slot i with its built-in
                        ' resource values, and the other slots still load.
                        Continue For
                    End Try

                    ' プロパティポインタ
                    Try
                        ' Late-bound read: an add-on with no ver member lands in the Catch and
                        ' counts as version 0, so it is ignored.
                        drd_ver = instance.ver
                    Catch ex As Exception
                        drd_ver = 0
                    End Try

                    ' drd_version is 1; an add-on reporting any other version leaves this slot
                    ' with its built-in values even though its Set_Parameter has already run.
                    If drd_ver = drd_version Then
                        'パレット
                        Palette(i, 0) = instance.car_palette(0)
                        ' Three bitmaps are taken per slot, filling indexes 0 to 2 of the second
                        ' dimension of Palette.
                        Palette(i, 1) = instance.car_palette(1)
                        Palette(i, 2) = instance.car_palette(2)

                        '車パラメーター
                        car_name(i) = instance.car_name
                        ' car_fuelmax is not read from the add-on object; it comes only from the
                        ' add-on's INI below, with the 100 set by Get_Resource as the fallback.
                        car_love(i) = instance.car_love
                        car_grip(i) = instance.car_grip
                        car_speed(i) = instance.car_speed
                        car_dirt(i) = instance.car_dirt
                        car_pain(i) = instance.car_pain
                        car_difficulty(i) = instance.car_difficulty
                        car_fuel(i) = instance.car_fuel
                        C_x(i) = instance.C_x
                        C_y(i) = instance.C_y
                        Light_x(i) = instance.Light_x
                        Light_y(i) = instance.Light_y
                        F_Lx(i) = instance.F_Lx
                        F_Ly(i) = instance.F_Ly
                        F_Rx(i) = instance.F_Rx
                        F_Ry(i) = instance.F_Ry
                        R_Lx(i) = instance.R_Lx
                        R_Ly(i) = instance.R_Ly
                        R_Rx(i) = instance.R_Rx
                        R_Ry(i) = instance.R_Ry
                        f_size(i) = instance.f_size
                        r_size(i) = instance.R_Size
                        'パラメータはINIファイルに保存されている情報を優先
                        car_name(i) = Ini.GetIni("CARS", "NAME", car_name(i), drd_ini_file_name)
                        car_love(i) = Val(Ini.GetIni("CARS", "LOVE", car_love(i), drd_ini_file_name))
                        ' The default here is the 100 from Get_Resource, so a missing FUELMAX
                        ' keeps that capacity.
                        car_fuelmax(i) = Val(Ini.GetIni("CARS", "FUELMAX", car_fuelmax(i), drd_ini_file_name))

                        ' The T edition skips the saved counters, dirt and pain: run, wash and
                        ' repair counts stay at the 0 from ReDim_Parameter, and dirt and pain keep
                        ' the add-on's values.
                        If drss_ver <> "T" Then
                            '出走・洗車・修理回数
                            car_run(i) = Calc.Hex2Dec(Strings.Left(Ini.GetIni("CARS", "CHAR", "000000000000", drd_ini_file_name), 4))
                            ' Each load counts as one more run, so a count saved through
                            ' Put_DrdIniFile grows by one each time this add-on is loaded again.
                            car_run(i) += 1
                            car_wash(i) = Calc.Hex2Dec(Strings.Mid(Ini.GetIni("CARS", "CHAR", "000000000000", drd_ini_file_name), 5, 4))
                            car_restor(i) = Calc.Hex2Dec(Strings.Mid(Ini.GetIni("CARS", "CHAR", "000000000000", drd_ini_file_name), 9, 4))
                            ' Dirt and pain fall back to the add-on's own values when its INI
                            ' lacks them.
                            car_dirt(i) = Val(Ini.GetIni("CARS", "DIRT", car_dirt(i), drd_ini_file_name))
                            car_pain(i) = Val(Ini.GetIni("CARS", "PAIN", car_pain(i), drd_ini_file_name))
                        End If
                    End If
                End If
            End If
        Next i
    End Sub

    'DRD.INIファイルのパラメータを更新
    Public Sub Put_DrdIniFile(ByVal car_no As Integer)
        ' Rebuilds both module-wide paths from drd_name(car_no), so car_no must lie within 0 to
        ' car_select_count. For a slot with no add-on, drd_name is Nothing and the name becomes
        ' just .DRD in the folder, leaving the existence check to decide whether anything is
        ' written.
        drd_file_name = drd_path & "\" & drd_name(car_no) & ".DRD"
        drd_ini_file_name = drd_path & "\" & drd_name(car_no) & ".INI"
        'パラメータは必要な部分だけ保存する
        If My.Computer.FileSystem.FileExists(drd_file_name) Then
            ' Love, dirt, pain, fuel capacity and the three counters are written; the name is only
            ' read from this INI, never written.
            Ini.PutIni("CARS", "LOVE", car_love(car_no), drd_ini_file_name)
            Ini.PutIni("CARS", "DIRT", car_dirt(car_no), drd_ini_file_name)
            Ini.PutIni("CARS", "PAIN", car_pain(car_no), drd_ini_file_name)
            Ini.PutIni("CARS", "FUELMAX", car_fuelmax(car_no), drd_ini_file_name)
            ' The counters are joined in the order Get_DrdIniFile slices them, and that slicing
            ' expects exactly four characters per counter, so each Calc.Dec2Hex result has to keep
            ' that width.
            Ini.PutIni("CARS", "CHAR", Calc.Dec2Hex(car_run(car_no)) & Calc.Dec2Hex(car_wash(car_no)) & Calc.Dec2Hex(car_restor(car_no)), drd_ini_file_name)
        End If
    End Sub

    'リソースよりパラメータを取得
    Public Sub Get_Resource()
        ' Fills each slot from 0 to car_select_count - 1 with a built-in car, so every slot has
        ' values before Get_DrdIniFile overwrites some of them.
        Dim i As Integer
        For i = 0 To car_select_count - 1
            ' Slot 0 and any slot from 5 up reach Case Else and get TYPE HEDGEHOG SPEC; slots 1 to
            ' 4 get the four other built-in cars.
            Select Case i
                Case 1
                    ' The same bitmap fills all three palette indexes, so a built-in car shows one
                    ' image whichever index is used.
                    Palette(i, 0) = My.Resources.az_1b
                    Palette(i, 1) = My.Resources.az_1b
                    Palette(i, 2) = My.Resources.az_1b
                    ' No case sets dirt, pain, fuel, difficulty, power, torque, weight or the
                    ' counters, so built-in slots keep the zeros left by ReDim_Parameter.
                    car_name(i) = "TYPE AZ"
                    car_love(i) = My.Resources.az1_love
                    car_grip(i) = My.Resources.az1_grip
                    car_speed(i) = My.Resources.az1_speed
                    ' Coordinate resources are x,y text split at the first comma: for 12,34,
                    ' IndexOf gives 2, so Substring(0, 2) yields 12 and Substring(3) yields 34,
                    ' each parsed with Val. A resource without a comma makes IndexOf return -1,
                    ' and Substring(0, -1) throws.
                    C_x(i) = Val(My.Resources.az1_c.Substring(0, My.Resources.az1_c.IndexOf(",")))
                    C_y(i) = Val(My.Resources.az1_c.Substring(My.Resources.az1_c.IndexOf(",") + 1))
                    Light_x(i) = Val(My.Resources.az1_light.Substring(0, My.Resources.az1_light.IndexOf(",")))
                    Light_y(i) = Val(My.Resources.az1_light.Substring(My.Resources.az1_light.IndexOf(",") + 1))
                    F_Lx(i) = Val(My.Resources.az1_f_l.Substring(0, My.Resources.az1_f_l.IndexOf(",")))
                    F_Ly(i) = Val(My.Resources.az1_f_l.Substring(My.Resources.az1_f_l.IndexOf(",") + 1))
                    F_Rx(i) = Val(My.Resources.az1_f_r.Substring(0, My.Resources.az1_f_r.IndexOf(",")))
                    F_Ry(i) = Val(My.Resources.az1_f_r.Substring(My.Resources.az1_f_r.IndexOf(",") + 1))
                    R_Lx(i) = Val(My.Resources.az1_r_l.Substring(0, My.Resources.az1_r_l.IndexOf(",")))
                    R_Ly(i) = Val(My.Resources.az1_r_l.Substring(My.Resources.az1_r_l.IndexOf(",") + 1))
                    R_Rx(i) = Val(My.Resources.az1_r_r.Substring(0, My.Resources.az1_r_r.IndexOf(",")))
                    R_Ry(i) = Val(My.Resources.az1_r_r.Substring(My.Resources.az1_r_r.IndexOf(",") + 1))
                    ' The size resource holds the front then the rear wheel diameter in the same
                    ' x,y form.
                    f_size(i) = Val(My.Resources.az1_size.Substring(0, My.Resources.az1_size.IndexOf(",")))
                    r_size(i) = Val(My.Resources.az1_size.Substring(My.Resources.az1_size.IndexOf(",") + 1))
                Case 2
                    Palette(i, 0) = My.Resources.beaty
                    Palette(i, 1) = My.Resources.beaty
                    Palette(i, 2) = My.Resources.beaty
                    car_name(i) = "TYPE BT"
                    car_love(i) = My.Resources.beat_love
                    car_grip(i) = My.Resources.beat_grip
                    car_speed(i) = My.Resources.beat_speed
                    C_x(i) = Val(My.Resources.beat_c.Substring(0, My.Resources.beat_c.IndexOf(",")))
                    C_y(i) = Val(My.Resources.beat_c.Substring(My.Resources.beat_c.IndexOf(",") + 1))
                    Light_x(i) = Val(My.Resources.beat_light.Substring(0, My.Resources.beat_light.IndexOf(",")))
                    Light_y(i) = Val(My.Resources.beat_light.Substring(My.Resources.beat_light.IndexOf(",") + 1))
                    F_Lx(i) = Val(My.Resources.beat_f_l.Substring(0, My.Resources.beat_f_l.IndexOf(",")))
                    F_Ly(i) = Val(My.Resources.beat_f_l.Substring(My.Resources.beat_f_l.IndexOf(",") + 1))
                    F_Rx(i) = Val(My.Resources.beat_f_r.Substring(0, My.Resources.beat_f_r.IndexOf(",")))
                    F_Ry(i) = Val(My.Resources.beat_f_r.Substring(My.Resources.beat_f_r.IndexOf(",") + 1))
                    R_Lx(i) = Val(My.Resources.beat_r_l.Substring(0, My.Resources.beat_r_l.IndexOf(",")))
                    R_Ly(i) = Val(My.Resources.beat_r_l.Substring(My.Resources.beat_r_l.IndexOf(",") + 1))
                    R_Rx(i) = Val(My.Resources.beat_r_r.Substring(0, My.Resources.beat_r_r.IndexOf(",")))
                    R_Ry(i) = Val(My.Resources.beat_r_r.Substring(My.Resources.beat_r_r.IndexOf(",") + 1))
                    f_size(i) = Val(My.Resources.beat_size.Substring(0, My.Resources.beat_size.IndexOf(",")))
                    r_size(i) = Val(My.Resources.beat_size.Substring(My.Resources.beat_size.IndexOf(",") + 1))
                Case 3
                    Palette(i, 0) = My.Resources.capr
                    Palette(i, 1) = My.Resources.capr
                    Palette(i, 2) = My.Resources.capr
                    car_name(i) = "TYPE CAP"
                    car_love(i) = My.Resources.cap_love
                    car_grip(i) = My.Resources.cap_grip
                    car_speed(i) = My.Resources.cap_speed
                    C_x(i) = Val(My.Resources.cap_c.Substring(0, My.Resources.cap_c.IndexOf(",")))
                    C_y(i) = Val(My.Resources.cap_c.Substring(My.Resources.cap_c.IndexOf(",") + 1))
                    Light_x(i) = Val(My.Resources.cap_light.Substring(0, My.Resources.cap_light.IndexOf(",")))
                    Light_y(i) = Val(My.Resources.cap_light.Substring(My.Resources.cap_light.IndexOf(",") + 1))
                    F_Lx(i) = Val(My.Resources.cap_f_l.Substring(0, My.Resources.cap_f_l.IndexOf(",")))
                    F_Ly(i) = Val(My.Resources.cap_f_l.Substring(My.Resources.cap_f_l.IndexOf(",") + 1))
                    F_Rx(i) = Val(My.Resources.cap_f_r.Substring(0, My.Resources.cap_f_r.IndexOf(",")))
                    F_Ry(i) = Val(My.Resources.cap_f_r.Substring(My.Resources.cap_f_r.IndexOf(",") + 1))
                    R_Lx(i) = Val(My.Resources.cap_r_l.Substring(0, My.Resources.cap_r_l.IndexOf(",")))
                    R_Ly(i) = Val(My.Resources.cap_r_l.Substring(My.Resources.cap_r_l.IndexOf(",") + 1))
                    R_Rx(i) = Val(My.Resources.cap_r_r.Substring(0, My.Resources.cap_r_r.IndexOf(",")))
                    R_Ry(i) = Val(My.Resources.cap_r_r.Substring(My.Resources.cap_r_r.IndexOf(",") + 1))
                    f_size(i) = Val(My.Resources.cap_size.Substring(0, My.Resources.cap_size.IndexOf(",")))
                    r_size(i) = Val(My.Resources.cap_size.Substring(My.Resources.cap_size.IndexOf(",") + 1))
                Case 4
                    Palette(i, 0) = My.Resources.copens
                    Palette(i, 1) = My.Resources.copens
                    Palette(i, 2) = My.Resources.copens
                    car_name(i) = "TYPE CPN"
                    car_love(i) = My.Resources.cop_love
                    car_grip(i) = My.Resources.cop_grip
                    car_speed(i) = My.Resources.cop_speed
                    C_x(i) = Val(My.Resources.cop_c.Substring(0, My.Resources.cop_c.IndexOf(",")))
                    C_y(i) = Val(My.Resources.cop_c.Substring(My.Resources.cop_c.IndexOf(",") + 1))
                    Light_x(i) = Val(My.Resources.cop_light.Substring(0, My.Resources.cop_light.IndexOf(",")))
                    Light_y(i) = Val(My.Resources.cop_light.Substring(My.Resources.cop_light.IndexOf(",") + 1))
                    F_Lx(i) = Val(My.Resources.cop_f_l.Substring(0, My.Resources.cop_f_l.IndexOf(",")))
                    F_Ly(i) = Val(My.Resources.cop_f_l.Substring(My.Resources.cop_f_l.IndexOf(",") + 1))
                    F_Rx(i) = Val(My.Resources.cop_f_r.Substring(0, My.Resources.cop_f_r.IndexOf(",")))
                    F_Ry(i) = Val(My.Resources.cop_f_r.Substring(My.Resources.cop_f_r.IndexOf(",") + 1))
                    R_Lx(i) = Val(My.Resources.cop_r_l.Substring(0, My.Resources.cop_r_l.IndexOf(",")))
                    R_Ly(i) = Val(My.Resources.cop_r_l.Substring(My.Resources.cop_r_l.IndexOf(",") + 1))
                    R_Rx(i) = Val(My.Resources.cop_r_r.Substring(0, My.Resources.cop_r_r.IndexOf(",")))
                    R_Ry(i) = Val(My.Resources.cop_r_r.Substring(My.Resources.cop_r_r.IndexOf(",") + 1))
                    f_size(i) = Val(My.Resources.cop_size.Substring(0, My.Resources.cop_size.IndexOf(",")))
                    r_size(i) = Val(My.Resources.cop_size.Substring(My.Resources.cop_size.IndexOf(",") + 1))
                Case Else
                    Palette(i, 0) = My.Resources.az_1h
                    Palette(i, 1) = My.Resources.az_1h
                    Palette(i, 2) = My.Resources.az_1h
                    car_name(i) = "TYPE HEDGEHOG SPEC"
                    car_love(i) = My.Resources.az1h_love
                    car_grip(i) = My.Resources.az1h_grip
                    car_speed(i) = My.Resources.az1h_speed
                    C_x(i) = Val(My.Resources.az1h_c.Substring(0, My.Resources.az1h_c.IndexOf(",")))
                    C_y(i) = Val(My.Resources.az1h_c.Substring(My.Resources.az1h_c.IndexOf(",") + 1))
                    Light_x(i) = Val(My.Resources.az1h_light.Substring(0, My.Resources.az1h_light.IndexOf(",")))
                    Light_y(i) = Val(My.Resources.az1h_light.Substring(My.Resources.az1h_light.IndexOf(",") + 1))
                    F_Lx(i) = Val(My.Resources.az1h_f_l.Substring(0, My.Resources.az1h_f_l.IndexOf(",")))
                    F_Ly(i) = Val(My.Resources.az1h_f_l.Substring(My.Resources.az1h_f_l.IndexOf(",") + 1))
                    F_Rx(i) = Val(My.Resources.az1h_f_r.Substring(0, My.Resources.az1h_f_r.IndexOf(",")))
                    F_Ry(i) = Val(My.Resources.az1h_f_r.Substring(My.Resources.az1h_f_r.IndexOf(",") + 1))
                    R_Lx(i) = Val(My.Resources.az1h_r_l.Substring(0, My.Resources.az1h_r_l.IndexOf(",")))
                    R_Ly(i) = Val(My.Resources.az1h_r_l.Substring(My.Resources.az1h_r_l.IndexOf(",") + 1))
                    R_Rx(i) = Val(My.Resources.az1h_r_r.Substring(0, My.Resources.az1h_r_r.IndexOf(",")))
                    R_Ry(i) = Val(My.Resources.az1h_r_r.Substring(My.Resources.az1h_r_r.IndexOf(",") + 1))
                    f_size(i) = Val(My.Resources.az1h_size.Substring(0, My.Resources.az1h_size.IndexOf(",")))
                    r_size(i) = Val(My.Resources.az1h_size.Substring(My.Resources.az1h_size.IndexOf(",") + 1))
            End Select
            ' Fuel capacity starts at 100; Get_DrdIniFile reads an add-on's saved FUELMAX over it.
            car_fuelmax(i) = 100
        Next i
    End Sub

    '配列の再定義
    Public Sub ReDim_Parameter()
        'DRD
        ReDim drd_name(car_select_count)
        'Palette
        ReDim Palette(car_select_count, 2)
        '車パラメーター
        ReDim car_name(car_select_count)
        ' ReDim without Preserve discards earlier contents, so numbers become 0 and strings and
        ' bitmaps Nothing. It also replaces the module-start sizes taken from
        ' My.Resources._car_count, giving each array upper bound car_select_count, one element
        ' beyond the slots the loaders fill.
        ReDim car_power(car_select_count)
        ReDim car_torque(car_select_count)
        ReDim car_weight(car_select_count)
        ReDim car_love(car_select_count)
        ReDim car_dirt(car_select_count)
        ReDim car_pain(car_select_count)
        ReDim car_grip(car_select_count)
        ReDim car_speed(car_select_count)
        ReDim car_run(car_select_count)
        ReDim car_wash(car_select_count)
        ReDim car_restor(car_select_count)
        ReDim car_difficulty(car_select_count)
        ReDim car_fuel(car_select_count)
        ReDim car_fuelmax(car_select_count)
        'DRD
        ReDim C_x(car_select_count)
        ReDim C_y(car_select_count)
        ReDim Light_x(car_select_count)
        ReDim Light_y(car_select_count)
        ReDim F_Lx(car_select_count)
        ReDim F_Ly(car_select_count)
        ReDim F_Rx(car_select_count)
        ReDim F_Ry(car_select_count)
        ReDim R_Lx(car_select_count)
        ReDim R_Ly(car_select_count)
        ReDim R_Rx(car_select_count)
        ReDim R_Ry(car_select_count)
        ReDim f_size(car_select_count)
        ReDim r_size(car_select_count)
    End Sub

    'DRD.EXE(DLL)のパスを確認
    Public Function CheckDrdPath(ByVal path As String) As Boolean
        ' Directory.Exists returns False for Nothing, an empty string or a folder that cannot be
        ' accessed, so each of these counts as no DRD folder.
        If System.IO.Directory.Exists(path) = False Then
            Return False
        Else
            Return True
        End If
    End Function
End Module
