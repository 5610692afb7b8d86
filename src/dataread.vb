Partial Public Class dataread



    ''' <summary>
    ''' Returns the interface text for every window in both languages as a single tab-separated
    ''' string in element 0 of a one-element array. The table is built from literals on each call;
    ''' nothing is read from a file or cached between calls.
    ''' </summary>
    Shared Function language() As String()
        ' The number in Dim is the upper bound, not the length, so list has exactly one element at
        ' index 0 and list.Length is 1.
        Dim list(0) As String

        ' The whole table is one string of tab-separated fields, eight per record. The last record
        ' ends at "Form1" with no trailing tab, so splitting on vbTab gives exactly eight fields
        ' per record. Field k of record r sits at index 8 * r + k. For example, the third record
        ' ("!!! Program start fail !!!...") has its name "readpara_cancel" at index 8 * 2 + 4 =
        ' 20.
        list(0) =
        "!!! File load error !!!\\File;\" & vbTab &
        "！！！ファイル読み込みエラー！！！\\ファイル；\" & vbTab & vbTab & vbTab &
        "readpara_retry1" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\\is occupied or lost.\If it is occupied, release it and press retry.\If it is lost, install this soft again." & vbTab &
        "\\は使用中か紛失しています。\使用中の場合；使用を終了して再試行を押してください。\紛失の場合；ソフトを再インストールして下さい。" & vbTab & vbTab & vbTab &
        "readpara_retry2" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "!!! Program start fail !!!\\Please check the status of file;\" & vbTab &
        "！！！プログラム開始に失敗！！！\\下記ファイルの状態をチェックして下さい。\" & vbTab & vbTab & vbTab &
        "readpara_cancel" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Now under the construction." & vbTab &
        "現在準備中です。" & vbTab & vbTab & vbTab &
        "manual_of_soft" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Select module type." & vbTab &
        "モジュール型式を選択してください。" & vbTab & vbTab & vbTab &
        "select_mdl" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "!!! Input error !!!\\" & vbTab &
        "！！！インプットエラー！！！\\" & vbTab & vbTab & vbTab &
        "dataread_header" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\is blank. Please input it." & vbTab &
        "\の入力が空白です。入力してください。" & vbTab & vbTab & vbTab &
        "dataread_isblank" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\is not number. Please input number." & vbTab &
        "\の入力が数字以外です。数字を入力してください。" & vbTab & vbTab & vbTab &
        "dataread_notnumber" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\is out of range." & vbTab &
        "\の入力が範囲外です。" & vbTab & vbTab & vbTab &
        "dataread_outrange" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\\Permitted range;\" & vbTab &
        "\\入力可能な範囲；\" & vbTab & vbTab & vbTab &
        "dataread_range" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Document 13-15 is mounting instructions." & vbTab &
        "文書13-15がマニュアルです。" & vbTab & vbTab & vbTab &
        "mounting" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "!!! File save error !!!\\File;\" & vbTab &
        "！！！ファイルセーブエラー！！！\\ファイル；\" & vbTab & vbTab & vbTab &
        "filesave_error0" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\\is occupied. Parameter save failed." & vbTab &
        "\\は使用中です。 ファイルのセーブに失敗しました。" & vbTab & vbTab & vbTab &
        "filesave_error1" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "!!! File load error !!!\\File;\" & vbTab &
        "！！！ファイル読み込みエラー！！！\\ファイル；\" & vbTab & vbTab & vbTab &
        "fileload_error0" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\\is occupied or lost. Parameter load failed." & vbTab &
        "\\は使用中か紛失しています。ファイルの読み込みに失敗しました。" & vbTab & vbTab & vbTab &
        "fileload_error1" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\\is unsuitable file. Parameter load failed." & vbTab &
        "\\は不適切なファイルです。ファイルの読み込みに失敗しました。" & vbTab & vbTab & vbTab &
        "fileload_error2" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "fo [Hz]" & vbTab &
        "fo [Hz]" & vbTab & vbTab & vbTab &
        "ytitle0" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "fc [kHz]" & vbTab &
        "fc [kHz]" & vbTab & vbTab & vbTab &
        "ytitle1" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Ic [Arms]\/[A]" & vbTab &
        "Ic [Arms]\/[A]" & vbTab & vbTab & vbTab &
        "ytitle2" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Power\factor" & vbTab &
        "力率" & vbTab & vbTab & vbTab &
        "ytitle3" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Mod. Rate\/Duty" & vbTab &
        "変調率/\デューティ比" & vbTab & vbTab & vbTab &
        "ytitle4" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Vdc [V]" & vbTab &
        "Vdc [V]" & vbTab & vbTab & vbTab &
        "ytitle5" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Mode" & vbTab &
        "変調モード" & vbTab & vbTab & vbTab &
        "ytitle6" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Drive condition of dynamic load" & vbTab &
        "変動負荷の運転条件" & vbTab & vbTab & vbTab &
        "form4_title" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "Time [sec]" & vbTab &
        "時間 [sec]" & vbTab & vbTab & vbTab &
        "form4_time" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "!!! Warning !!!\\module type;" & vbTab &
        "！！！警告！！！\\型式；" & vbTab & vbTab & vbTab &
        "warning" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\\is not the latest series of our product.\The latest V series module is recommended for new model design." & vbTab &
        "\\は当社製品において最新シリーズのモジュールではありません。\新製品の開発では、最新のVシリーズモジュールを推奨します。" & vbTab & vbTab & vbTab &
        "notlatest" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "!!! Warning !!!\\" & vbTab &
        "！！！警告！！！\\" & vbTab & vbTab & vbTab &
        "warningonly" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\was changed but Rth and Tth calculation is not done.\Do you calculate?" & vbTab &
        "\が変更されていますが、RthとTthの計算がされていません。\計算を実行しますか?" & vbTab & vbTab & vbTab &
        "rthcalc" & vbTab & vbTab & "Message" & vbTab & "Form1" & vbTab &
        "\*Output frequency must be lower than carrier frequency / 4." & vbTab &
        "\※出力周波数はキャリア周波数の1/4以下に設定してください。" & vbTab & vbTab & vbTab &
        "fo_fc" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Every condition boxes are filled.\Sweep parameter box must be blank." & vbTab &
        "全てのボックスが入力されています。\スイープしたい変数を空欄にしてください。" & vbTab & vbTab & vbTab &
        "input_blank" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Input more than 2steps." & vbTab &
        "2ステップ以上入力してください。" & vbTab & vbTab & vbTab &
        "morethan2" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "\*Time can't be smaller than previous step." & vbTab &
        "\※時間は前のステップより小さくできません。" & vbTab & vbTab & vbTab &
        "time_reverse" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "\must be 1 or 2 or 3." & vbTab &
        "\は1か2か3以外不可です。" & vbTab & vbTab & vbTab &
        "1or2or3" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "End time must be larger than 0 second." & vbTab &
        "最終ステップは0秒より大きな数字に設定してください。" & vbTab & vbTab & vbTab &
        "larger_0" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Do you continue the calculation?\\The calculation needs\" & vbTab &
        "計算を続けますか?\\計算所要時間；\" & vbTab & vbTab & vbTab &
        "calc_time0" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "\\*If you want shorter time, decrease calc. point." & vbTab &
        "\\※計算点数を減らせば計算時間が短くなります。" & vbTab & vbTab & vbTab &
        "calc_time1" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Var." & vbTab &
        "変数" & vbTab & vbTab & vbTab &
        "Variable" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Do you sweep both Rgon and Rgoff?" & vbTab &
        "オン抵抗、オフ抵抗両方ともスイープしますか?" & vbTab & vbTab & vbTab &
        "sweeponoff" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "DC_2arm_3arm" & vbTab &
        "DC_2相_3相" & vbTab & vbTab & vbTab &
        "mod._mode" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Calculation result" & vbTab &
        "計算結果" & vbTab & vbTab & vbTab &
        "calc_result" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Case and heat sink temperature [deg.C]" & vbTab &
        "ケース、ヒートシンク温度 [deg.C]" & vbTab & vbTab & vbTab &
        "Tc_Ta" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Time [sec]_Temperature [deg.C]_Time [sec]_Loss [W]_Time [sec]_Loss [W]" & vbTab &
        "時間 [sec]_温度 [deg.C]_時間 [sec]_損失 [W]_時間 [sec]_損失 [W]" & vbTab & vbTab & vbTab &
        "axis_title" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tj(IGBT)" & vbTab &
        "Tj(IGBT)" & vbTab & vbTab & vbTab &
        "Curve_text0" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tj(FWD)" & vbTab &
        "Tj(FWD)" & vbTab & vbTab & vbTab &
        "Curve_text1" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tc" & vbTab &
        "Tc" & vbTab & vbTab & vbTab &
        "Curve_text2" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Th" & vbTab &
        "Th" & vbTab & vbTab & vbTab &
        "Curve_text3" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tj(IGBT)-ave." & vbTab &
        "Tj(IGBT)-ave." & vbTab & vbTab & vbTab &
        "Curve_text4" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tj(IGBT)-max." & vbTab &
        "Tj(IGBT)-max." & vbTab & vbTab & vbTab &
        "Curve_text5" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tj(IGBT)-min." & vbTab &
        "Tj(IGBT)-min." & vbTab & vbTab & vbTab &
        "Curve_text6" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tj(FWD)-ave." & vbTab &
        "Tj(FWD)-ave." & vbTab & vbTab & vbTab &
        "Curve_text7" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tj(FWD)-max." & vbTab &
        "Tj(FWD)-max." & vbTab & vbTab & vbTab &
        "Curve_text8" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tj(FWD)-min." & vbTab &
        "Tj(FWD)-min." & vbTab & vbTab & vbTab &
        "Curve_text9" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tc-ave." & vbTab &
        "Tc-ave." & vbTab & vbTab & vbTab &
        "Curve_text10" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tc-max." & vbTab &
        "Tc-max." & vbTab & vbTab & vbTab &
        "Curve_text11" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Tc-min." & vbTab &
        "Tc-min." & vbTab & vbTab & vbTab &
        "Curve_text12" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Th-ave." & vbTab &
        "Th-ave." & vbTab & vbTab & vbTab &
        "Curve_text13" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Th-max." & vbTab &
        "Th-max." & vbTab & vbTab & vbTab &
        "Curve_text14" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Th-min." & vbTab &
        "Th-min." & vbTab & vbTab & vbTab &
        "Curve_text15" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "IGBT" & vbTab &
        "IGBT" & vbTab & vbTab & vbTab &
        "Curve_text16" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "IV(IGBT)" & vbTab &
        "IV(IGBT)" & vbTab & vbTab & vbTab &
        "Curve_text17" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Turn-on" & vbTab &
        "Turn-on" & vbTab & vbTab & vbTab &
        "Curve_text18" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Turn-off" & vbTab &
        "Turn-off" & vbTab & vbTab & vbTab &
        "Curve_text19" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "FWD" & vbTab &
        "FWD" & vbTab & vbTab & vbTab &
        "Curve_text20" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "IV(FWD)" & vbTab &
        "IV(FWD)" & vbTab & vbTab & vbTab &
        "Curve_text21" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Recovery" & vbTab &
        "Recovery" & vbTab & vbTab & vbTab &
        "Curve_text22" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Junction temperature of IGBT." & vbTab &
        "IGBT接合部の温度。" & vbTab & vbTab & vbTab &
        "Curve_tips0" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Junction temperature of FWD." & vbTab &
        "FWD接合部の温度。" & vbTab & vbTab & vbTab &
        "Curve_tips1" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Case temperature." & vbTab &
        "ケース温度。" & vbTab & vbTab & vbTab &
        "Curve_tips2" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Heat sink temperature." & vbTab &
        "ヒートシンク温度。" & vbTab & vbTab & vbTab &
        "Curve_tips3" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Junction temperature of IGBT,\it is average of temperature ripple arising from AC current." & vbTab &
        "IGBT接合部の温度で、\AC電流に起因する温度リップルの平均値。" & vbTab & vbTab & vbTab &
        "Curve_tips4" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Junction temperature of IGBT,\it is maximum of temperature ripple arising from AC current." & vbTab &
        "IGBT接合部の温度で、\AC電流に起因する温度リップルの最大値。" & vbTab & vbTab & vbTab &
        "Curve_tips5" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Junction temperature of IGBT,\it is minimum of temperature ripple arising from AC current." & vbTab &
        "IGBT接合部の温度で、\AC電流に起因する温度リップルの最小値。" & vbTab & vbTab & vbTab &
        "Curve_tips6" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Junction temperature of FWD,\it is average of temperature ripple arising from AC current." & vbTab &
        "FWD接合部の温度で、\AC電流に起因する温度リップルの平均値。" & vbTab & vbTab & vbTab &
        "Curve_tips7" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Junction temperature of FWD,\it is maximum of temperature ripple arising from AC current." & vbTab &
        "FWD接合部の温度で、\AC電流に起因する温度リップルの最大値。" & vbTab & vbTab & vbTab &
        "Curve_tips8" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Junction temperature of FWD,\it is minimum of temperature ripple arising from AC current." & vbTab &
        "FWD接合部の温度で、\AC電流に起因する温度リップルの最小値。" & vbTab & vbTab & vbTab &
        "Curve_tips9" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Case temperature,\it is average of temperature ripple arising from AC current." & vbTab &
        "ケース温度で、\AC電流に起因する温度リップルの平均値。" & vbTab & vbTab & vbTab &
        "Curve_tips10" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Case temperature,\it is maximum of temperature ripple arising from AC current." & vbTab &
        "ケース温度で、\AC電流に起因する温度リップルの最大値。" & vbTab & vbTab & vbTab &
        "Curve_tips11" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Case temperature,\it is minimum of temperature ripple arising from AC current." & vbTab &
        "ケース温度で、\AC電流に起因する温度リップルの最小値。" & vbTab & vbTab & vbTab &
        "Curve_tips12" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Heat sink temperature,\it is average of temperature ripple arising from AC current." & vbTab &
        "ヒートシンク温度で、\AC電流に起因する温度リップルの平均値。" & vbTab & vbTab & vbTab &
        "Curve_tips13" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Heat sink temperature,\it is maximum of temperature ripple arising from AC current." & vbTab &
        "ヒートシンク温度で、\AC電流に起因する温度リップルの最大値。" & vbTab & vbTab & vbTab &
        "Curve_tips14" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Heat sink temperature,\it is minimum of temperature ripple arising from AC current." & vbTab &
        "ヒートシンク温度で、\AC電流に起因する温度リップルの最小値。" & vbTab & vbTab & vbTab &
        "Curve_tips15" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "IGBT loss per 1arm." & vbTab &
        "1アーム当たりのIGBT損失。" & vbTab & vbTab & vbTab &
        "Curve_tips16" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "IGBT saturation loss per 1arm." & vbTab &
        "1アーム当たりのIGBT導通損失。" & vbTab & vbTab & vbTab &
        "Curve_tips17" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Turn on loss per 1arm." & vbTab &
        "1アーム当たりのターンオン損失。" & vbTab & vbTab & vbTab &
        "Curve_tips18" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Turn off loss per 1arm." & vbTab &
        "1アーム当たりのターンオフ損失。" & vbTab & vbTab & vbTab &
        "Curve_tips19" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "FWD loss per 1arm." & vbTab &
        "1アーム当たりのFWD損失。" & vbTab & vbTab & vbTab &
        "Curve_tips20" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "FWD forward loss per 1arm." & vbTab &
        "1アーム当たりのFWD導通損失。" & vbTab & vbTab & vbTab &
        "Curve_tips21" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "Recovery loss per 1arm." & vbTab &
        "1アーム当たりの逆回復損失。" & vbTab & vbTab & vbTab &
        "Curve_tips22" & vbTab & vbTab & "Message" & vbTab & "Form2" & vbTab &
        "x-min._x-max._y-min._y-max." & vbTab &
        "x-最小値_x-最大値_y-最小値_y-最大値" & vbTab & vbTab & vbTab &
        "axis_minimax" & vbTab & vbTab & "Message" & vbTab & "Form3" & vbTab &
        "\is not positive.\Input positive number in log scale." & vbTab &
        "\は正数ではありません。\対数表示では正の値を入力してください。" & vbTab & vbTab & vbTab &
        "input_posi" & vbTab & vbTab & "Message" & vbTab & "Form3" & vbTab &
        "Check module data" & vbTab &
        "モジュールデータの確認" & vbTab & vbTab & vbTab &
        "form5_title0" & vbTab & vbTab & "Message" & vbTab & "Form5" & vbTab &
        "Input new module" & vbTab &
        "新規モジュール入力" & vbTab & vbTab & vbTab &
        "form5_title1" & vbTab & vbTab & "Message" & vbTab & "Form5" & vbTab &
        "Modify module data" & vbTab &
        "モジュールデータの修正" & vbTab & vbTab & vbTab &
        "form5_title2" & vbTab & vbTab & "Message" & vbTab & "Form5" & vbTab &
        "Select module" & vbTab &
        "モジュール選択" & vbTab & vbTab & vbTab &
        "TabPage1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Heat sink" & vbTab &
        "ヒートシンク" & vbTab & vbTab & vbTab &
        "TabPage3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Static load" & vbTab &
        "定常負荷" & vbTab & vbTab & vbTab &
        "TabPage2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Dynamic load" & vbTab &
        "変動負荷" & vbTab & vbTab & vbTab &
        "TabPage4" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Language" & vbTab &
        "言語" & vbTab &
        "The language of this soft is changed." & vbTab &
        "このソフトの言語を変更します。" & vbTab &
        "Button24" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "English" & vbTab &
        "英語" & vbTab &
        "The language of this soft is changed." & vbTab &
        "このソフトの言語を変更します。" & vbTab &
        "EnglishToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Japanese" & vbTab &
        "日本語" & vbTab &
        "The language of this soft is changed." & vbTab &
        "このソフトの言語を変更します。" & vbTab &
        "JapaneseToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "English" & vbTab &
        "英語" & vbTab &
        "The language of website is selected." & vbTab &
        "ウェブサイトの言語を選択します。" & vbTab &
        "EnglishToolStripMenuItem1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Japanese" & vbTab &
        "日本語" & vbTab &
        "The language of website is selected." & vbTab &
        "ウェブサイトの言語を選択します。" & vbTab &
        "JapaneseToolStripMenuItem1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Chinese" & vbTab &
        "中国語" & vbTab &
        "The language of website is selected." & vbTab &
        "ウェブサイトの言語を選択します。" & vbTab &
        "ChineseToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Help" & vbTab &
        "ヘルプ" & vbTab &
        "Application manuals and the latest ver. of this soft are accessed." & vbTab &
        "アプリケーションマニュアルや当ソフトの最新版にアクセスできます。" & vbTab &
        "Button22" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Site language" & vbTab &
        "サイトの言語" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "Sitelanguage" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Go to the manual of this soft" & vbTab &
        "このソフトのマニュアルへ" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GoToMaualToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Go to the application manual of IGBT module" & vbTab &
        "IGBTモジュールのアプリケーションマニュアルへ" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GoToTheApplicationManualToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "IGBT module" & vbTab &
        "IGBTモジュール" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "IGBTModuleToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "IGBT-IPM" & vbTab &
        "IGBT-IPM" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "IGBTIPMToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "IGBT module U series" & vbTab &
        "IGBTモジュール Uシリーズ" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "IGBTModuleUSeriesToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "IGBT module S series" & vbTab &
        "IGBTモジュール Sシリーズ" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "IGBTModuleSSeriesToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "IGBT module U2 series" & vbTab &
        "IGBTモジュール U2シリーズ" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "IGBTModuleU2SeriesToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "IGBT module U4-1200V series" & vbTab &
        "IGBTモジュール U4-1200Vシリーズ" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "IGBTModuleU41200VSeriesToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "IGBT module U4-1700V series" & vbTab &
        "IGBTモジュール U4-1700Vシリーズ" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "IGBTModuleU41700VSeriesToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Latest ver of this soft" & vbTab &
        "このソフトの最新版" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "LatestToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Select module type " & vbTab &
        "モジュール型式選択" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Select module type " & vbTab &
        "\\モジュール型式選択" & vbTab &
        "Select the module type you want to calculate." & vbTab &
        "計算したいモジュール型式を選択してください。" & vbTab &
        "GroupBoxText1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Series:" & vbTab &
        "シリーズ:" & vbTab &
        "Category of module classified by IGBT technology." & vbTab &
        "IGBT技術によるモジュールの分類。" & vbTab &
        "Label1" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Clear" & vbTab &
        "消去" & vbTab &
        "Selected series is canceled." & vbTab &
        "シリーズの選択をキャンセルします。" & vbTab &
        "Button5" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Circuit:" & vbTab &
        "回路構成:" & vbTab &
        "Internal circuit configuration of module. It represents number of IGBT arms." & vbTab &
        "モジュールの内部回路構成。IGBTのアーム数を表します。" & vbTab &
        "Label70" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Clear" & vbTab &
        "消去" & vbTab &
        "Selected circuit is canceled." & vbTab &
        "回路構成の選択をチャンセルします。" & vbTab &
        "Button6" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "VCES[V]:" & vbTab &
        "電圧定格[V]:" & vbTab &
        "Rating voltage[V] of module." & vbTab &
        "モジュールの電圧定格[V]。" & vbTab &
        "Label71" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Clear" & vbTab &
        "消去" & vbTab &
        "Selected VCES[V] is canceled" & vbTab &
        "電圧定格[V]の選択をチャンセルします。" & vbTab &
        "Button7" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "IC[A]:" & vbTab &
        "電流定格[A]:" & vbTab &
        "Rating Current[A] of module." & vbTab &
        "モジュールの電流定格[A]。" & vbTab &
        "Label72" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Clear" & vbTab &
        "消去" & vbTab &
        "Selected IC[A] is canceled." & vbTab &
        "電流定格[A]の選択をチャンセルします。" & vbTab &
        "Button8" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Clear all" & vbTab &
        "全消去" & vbTab &
        "All selected boxes are canceled." & vbTab &
        "全ボックスの選択を解除します。" & vbTab &
        "Button9" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Module type:" & vbTab &
        "モジュール型式:" & vbTab &
        "Select the module type you want to calculate." & vbTab &
        "計算したいモジュール型式を選択してください。" & vbTab &
        "Label2" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Production information" & vbTab &
        "製品情報" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Production information" & vbTab &
        "\\製品情報" & vbTab &
        "Production information of selected module." & vbTab &
        "選択したモジュールの製品情報。" & vbTab &
        "GroupBoxText2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Type" & vbTab &
        "型式" & vbTab &
        "Type name of selected module." & vbTab &
        "選択したモジュールの型式名。" & vbTab &
        "Label48" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Series" & vbTab &
        "シリーズ:" & vbTab &
        "Categoryｙ of selected module classified by IGBT technology." & vbTab &
        "IGBT技術による選択したモジュールの分類。" & vbTab &
        "Label49" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Circuit" & vbTab &
        "回路構成" & vbTab &
        "Internal circuit configuration of selected module. It represents number of IGBT arms." & vbTab &
        "選択したモジュールの内部回路構成。IGBTのアーム数を表します。" & vbTab &
        "Label50" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "VCES[V]:" & vbTab &
        "電圧定格[V]:" & vbTab &
        "Rating voltage[V] of selected module." & vbTab &
        "選択したモジュールの電圧定格[V]。" & vbTab &
        "Label51" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "IC[A]" & vbTab &
        "電流定格[A]" & vbTab &
        "Rating Current[A] of selected module." & vbTab &
        "選択したモジュールの電流定格[A]。" & vbTab &
        "Label52" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Package" & vbTab &
        "パッケージ" & vbTab &
        "Package name of selected module." & vbTab &
        "選択したモジュールのパッケージ名。" & vbTab &
        "Label56" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Product information on web" & vbTab &
        "製品情報ページへ" & vbTab &
        "Production information on web. site is accessed." & vbTab &
        "選択したモジュールの製品情報ページにアクセスします。" & vbTab &
        "Button2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Case-heat sink Contact Rth" & vbTab &
        "ケース-ヒートシンク接触熱抵抗" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Case-heat sink Contact Rth" & vbTab &
        "\\ケース-ヒートシンク接触熱抵抗" & vbTab &
        "The thermal resistance from case to heat sink.\*The formula is explained in the right picture." & vbTab &
        "ケースからヒートシンクまでの熱抵抗。\※数式は右図参照。" & vbTab &
        "GroupBoxText3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Input yourself" & vbTab &
        "自分で入力" & vbTab &
        "Input Rth by yourself." & vbTab &
        "Rthを自分で入力する。" & vbTab &
        "RadioButton12" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Default value" & vbTab &
        "デフォルト値" & vbTab &
        "Use default value of Rth." & vbTab &
        "Rthにデフォルト値を使用する。" & vbTab &
        "RadioButton13" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Heat sink parameters" & vbTab &
        "ヒートシンク係数" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox4" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Heat sink parameters" & vbTab &
        "\\ヒートシンク係数" & vbTab &
        "The parameter of thermal conduction from heat sink to ambient.\*The formula is explained in the right picture." & vbTab &
        "ヒートシンクから周囲までの熱伝導パラメータ。\※数式は右図参照。" & vbTab &
        "GroupBoxText4" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Input yourself" & vbTab &
        "自分で入力" & vbTab &
        "Input Rth and Tth by yourself." & vbTab &
        "RthとTthを自分で入力する。" & vbTab &
        "RadioButton5" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Default value" & vbTab &
        "デフォルト値" & vbTab &
        "Use default value of Rth and Tth." & vbTab &
        "RthとTthにデフォルト値を使用する。" & vbTab &
        "RadioButton6" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Thermal resistance" & vbTab &
        "熱抵抗" & vbTab &
        "Time depending thermal resistance from heat sink to ambient.\*The formula is explained in the right picture." & vbTab &
        "ヒートシンクから周囲までの時間依存熱抵抗。\※数式は右図参照。" & vbTab &
        "Label21" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Time constant" & vbTab &
        "時定数" & vbTab &
        "Time constant of thermal conduction from heat sink to ambient.\*The formula is explained in the right picture." & vbTab &
        "ヒートシンクから周囲までの熱伝導時定数。\※数式は右図参照。" & vbTab &
        "Label22" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Thermal conduction model" & vbTab &
        "熱伝導モデル" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox6" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Thermal conduction model" & vbTab &
        "\\熱伝導モデル" & vbTab &
        "Thermal conduction model from heat sink to ambient." & vbTab &
        "ヒートシンクから周囲までの熱伝導モデル。" & vbTab &
        "GroupBoxText6" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "Thermal conduction model from heat sink to ambient." & vbTab &
        "ヒートシンクから周囲までの熱伝導モデル。" & vbTab &
        "PictureBox2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Save" & vbTab &
        "セーブ" & vbTab &
        "All input parameter in this page is saved." & vbTab &
        "このページで入力した全パラメータがセーブされます。" & vbTab &
        "Button14" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Load" & vbTab &
        "ロード" & vbTab &
        "Parameters of saved file are recalled." & vbTab &
        "セーブファイルからパラメータを呼び出します。" & vbTab &
        "Button13" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Warning!!: Prepared heat sink size(Rth) for each module is not our recommendation, it is only rough parameter for calculation. Heat sink design has to be carried out on user's responsibility. And if the junction temperature of calculation result is less than spec value, actual inverter drive is not ensured. Confirmation of actual drive is essential." & vbTab &
        "注意；各モジュールに対してあらかじめ準備されたヒートシンクサイズ(Rth)は推奨ではなく、計算の便宜上準備した数字です。ヒートシンクの設計はユーザーが各自の責任で行ってください。また計算された結果においてチップ温度が仕様書に記載された温度以下であったとしても、実際のインバータ動作を保証するものではありません。実機において動作の確認を行ってください。" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "TextBox1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Go to mounting instruction" & vbTab &
        "ヒートシンクへの取付方法へ" & vbTab &
        "Mounting instruction of some module type is accessed." & vbTab &
        "いくつかのモジュール型式に対するヒートシンク取付方法へアクセスします。" & vbTab &
        "Button4" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Modulation mode" & vbTab &
        "変調方式" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox7" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Modulation mode" & vbTab &
        "\\変調方式" & vbTab &
        "The modulation mode of inverter drive is decided." & vbTab &
        "インバータ動作における変調方式を決定します。" & vbTab &
        "GroupBoxText7" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "DC (0Hz)" & vbTab &
        "DC (0Hz)" & vbTab &
        "Output voltage is DC (chopper drive)." & vbTab &
        "出力電圧がDC(チョッパー動作)。" & vbTab &
        "RadioButton11" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "2 arms" & vbTab &
        "2アーム" & vbTab &
        "Output voltage is AC. Only 2 phases IGBT is switching, 1 phase IGBT stops switching.  " & vbTab &
        "出力電圧がAC。2相のIGBTのみスイッチ動作をおこない、1相のIGBTはスイッチ動作を休止します。" & vbTab &
        "RadioButton1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "3 arms" & vbTab &
        "3アーム" & vbTab &
        "Output voltage is AC. All phases IGBT is switching." & vbTab &
        "出力電圧がAC。全相のIGBTがスイッチ動作します。" & vbTab &
        "RadioButton2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Range of temperature calculation" & vbTab &
        "温度計算の範囲" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox9" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Range of temperature calculation" & vbTab &
        "\\温度計算の範囲" & vbTab &
        "Temperature calculation range is decided." & vbTab &
        "温度計算の範囲を決定します。" & vbTab &
        "GroupBoxText9" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "From heat sink to chip" & vbTab &
        "ヒートシンクからチップまで" & vbTab &
        "Temperature calculation is carried out from heat sink to chip." & vbTab &
        "温度計算をヒートシンクからチップまで行います。" & vbTab &
        "RadioButton3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "From case to chip" & vbTab &
        "ケースからチップまで" & vbTab &
        "Temperature calculation is carried out from case to chip." & vbTab &
        "温度計算をケースからチップまで行います。" & vbTab &
        "RadioButton4" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Ta" & vbTab &
        "Ta" & vbTab &
        "Ambient temperature." & vbTab &
        "周囲温度。" & vbTab &
        "Label54" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Tc" & vbTab &
        "Tc" & vbTab &
        "Case temperature." & vbTab &
        "ケース温度。" & vbTab &
        "Label46" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Drive condition" & vbTab &
        "運転条件" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox8" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Drive condition" & vbTab &
        "\\運転条件" & vbTab &
        "Decide inverter drive condition.\*Prepared parameter is not our recommendation.\Drive condition has to be designed on user's responsibility." & vbTab &
        "インバータの運転条件を決定してください。\※自動的に入力される値は推奨ではありません。\ドライブ条件の設計はユーザーが各自の責任で行ってください。" & vbTab &
        "GroupBoxText8" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Output freq." & vbTab &
        "出力周波数" & vbTab &
        "Frequency of output AC voltage.\*Ignore it when DC mode." & vbTab &
        "出力AC電圧の周波数。\※DCモードでは無視されます。" & vbTab &
        "Label29" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Carrier freq." & vbTab &
        "キャリア周波数" & vbTab &
        "Frequency of IGBT switching." & vbTab &
        "IGBTのスイッチング周波数。" & vbTab &
        "Label30" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Output current" & vbTab &
        "出力電流" & vbTab &
        "Output current. Input effective value in AC, maximum value in DC." & vbTab &
        "出力電流。ACでは実効値、DCでは最大値を入力して下さい。" & vbTab &
        "Label31" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Power factor" & vbTab &
        "力率" & vbTab &
        "*Ignore it when DC mode." & vbTab &
        "※DCモードでは無視してください。" & vbTab &
        "Label32" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Modulation rate_Duty" & vbTab &
        "変調率_デューティ比" & vbTab &
        "The ratio between DC link voltage and output voltage(maximum value)." & vbTab &
        "DCリンク電圧と出力電圧(最大値)の比。" & vbTab &
        "Label33" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "DC link voltage" & vbTab &
        "DCリンク電圧" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "Label34" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Rg (on)" & vbTab &
        "ゲート抵抗(オン)" & vbTab &
        "Gate resistance used for IGBT switching on." & vbTab &
        "IGBTのオン時に使用されるゲート抵抗。" & vbTab &
        "Label35" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Rg (off)" & vbTab &
        "ゲート抵抗(オフ)" & vbTab &
        "Gate resistance used for IGBT switching off." & vbTab &
        "IGBTのオフ時に使用されるゲート抵抗。" & vbTab &
        "Label36" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Parameter sweep mode" & vbTab &
        "スイープモード" & vbTab &
        "Sweep mode; 51 sweeping calculation is done.\The input box of sweeping parameter needs to be blank." & vbTab &
        "スイープモード；51回のスイープ計算を行います。\スイープしたい変数のボックスは空欄にして下さい。" & vbTab &
        "Label38" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Circuit Configuration" & vbTab &
        "回路構成" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox10" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Circuit Configuration" & vbTab &
        "\\回路構成" & vbTab &
        "Circuit Configuration of 3phase inverter\and output voltage wave form of each phase." & vbTab &
        "3相インバータの回路構成と、各相の出力電圧波形。" & vbTab &
        "GroupBoxText10" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "Circuit Configuration of 3phase inverter\and output voltage wave form of each phase." & vbTab &
        "3相インバータの回路構成と、各相の出力電圧波形。" & vbTab &
        "PictureBox3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Save" & vbTab &
        "セーブ" & vbTab &
        "All input parameter in this page is saved." & vbTab &
        "このページで入力した全パラメータがセーブされます。" & vbTab &
        "Button16" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Load" & vbTab &
        "ロード" & vbTab &
        "Parameters of saved file are recalled." & vbTab &
        "セーブファイルからパラメータを呼び出します。" & vbTab &
        "Button15" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Calculate" & vbTab &
        "計算実行" & vbTab &
        "Calculation of inverter drive(static load) is carried out." & vbTab &
        "インバータ定常負荷運転の計算を実行します。" & vbTab &
        "Button3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Range of temperature calculation" & vbTab &
        "温度計算の範囲" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox11" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Range of temperature calculation" & vbTab &
        "\\温度計算の範囲" & vbTab &
        "Decide temperature calculation range." & vbTab &
        "温度計算の範囲を決定してください。" & vbTab &
        "GroupBoxText11" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "From heat sink to chip" & vbTab &
        "ヒートシンクからチップまで" & vbTab &
        "Temperature calculation is carried out from heat sink to chip." & vbTab &
        "温度計算をヒートシンクからチップまで行います。" & vbTab &
        "RadioButton7" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "From case to chip" & vbTab &
        "ケースからチップまで" & vbTab &
        "Temperature calculation is carried out from case to chip." & vbTab &
        "温度計算をケースからチップまで行います。" & vbTab &
        "RadioButton8" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Ta" & vbTab &
        "Ta" & vbTab &
        "Ambient temperature." & vbTab &
        "周囲温度。" & vbTab &
        "Label57" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Tc" & vbTab &
        "Tc" & vbTab &
        "Case temperature." & vbTab &
        "ケース温度。" & vbTab &
        "Label69" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Boundary condition" & vbTab &
        "境界条件" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox14" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Boundary condition" & vbTab &
        "\\境界条件" & vbTab &
        "Select boundary condition of time." & vbTab &
        "時間の周期条件を設定してください。" & vbTab &
        "GroupBoxText14" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Cyclic" & vbTab &
        "繰り返し" & vbTab &
        "Cyclic boundary condition is set." & vbTab &
        "周期的境界条件を設定します。" & vbTab &
        "RadioButton10" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "1 shot" & vbTab &
        "単発" & vbTab &
        "Calculate 1 shot drive.\Initial condition is decided by #1 rows condition of below table, end condition is free." & vbTab &
        "単発の運転を計算します。\初期条件は下表第1行のドライブ条件により与えられ、終端は自由境界条件となります。" & vbTab &
        "RadioButton9" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Gate resistance" & vbTab &
        "ゲート抵抗" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox13" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Gate resistance" & vbTab &
        "\\ゲート抵抗" & vbTab &
        "Set gate resistance. It is constant through calculation." & vbTab &
        "ゲート抵抗を設定してください。計算の間、ゲート抵抗は一定です。" & vbTab &
        "GroupBoxText13" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Rg (on)" & vbTab &
        "Rg (on)" & vbTab &
        "Gate resistance used for IGBT switching on." & vbTab &
        "IGBTのオン時に使用されるゲート抵抗。" & vbTab &
        "Label74" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Rg (oｆｆ)" & vbTab &
        "Rg (oｆｆ)" & vbTab &
        "Gate resistance used for IGBT switching off." & vbTab &
        "IGBTのオフ時に使用されるゲート抵抗。" & vbTab &
        "Label76" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Calc. point #" & vbTab &
        "計算点数" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox16" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\Calc. point #" & vbTab &
        "\\計算点数" & vbTab &
        "Decide the point number of time division.\The calculation is carried out by discretizing time." & vbTab &
        "時間の分割点数を設定してください。\計算は時間軸を離散化して行われます。" & vbTab &
        "GroupBoxText16" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "point # =" & vbTab &
        "計算点数 =" & vbTab &
        "Point number of time division." & vbTab &
        "時間の分割点数。" & vbTab &
        "Label77" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Rest time =" & vbTab &
        "残り時間 =" & vbTab &
        "Rest calculation time." & vbTab &
        "残り計算時間。" & vbTab &
        "Label80" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Input default value" & vbTab &
        "デフォルト値を入力" & vbTab &
        "New row having default value is added." & vbTab &
        "デフォルト値が入力された行を追加します。" & vbTab &
        "Button10" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Delete all" & vbTab &
        "全消去" & vbTab &
        "All cells are deleted." & vbTab &
        "全セルを消去します。" & vbTab &
        "Button20" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Save" & vbTab &
        "セーブ" & vbTab &
        "All input parameter in this page are saved." & vbTab &
        "このページで入力した全パラメータがセーブされます。" & vbTab &
        "Button17" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Load" & vbTab &
        "ロード" & vbTab &
        "Parameters of saved file are recalled." & vbTab &
        "セーブファイルからパラメータを呼び出します。" & vbTab &
        "Button18" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Calculate" & vbTab &
        "計算実行" & vbTab &
        "Calculation of inverter drive(dynamic load) is carried out." & vbTab &
        "インバータ非定常負荷運転の計算を実行します。" & vbTab &
        "Button19" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\#" & vbTab &
        "\\\\\\\#" & vbTab &
        "Serial number of calc. point.\*Read-only." & vbTab &
        "計算点の通し番号。\※編集不可" & vbTab &
        "HeaderText0" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\Time [sec]" & vbTab &
        "\\\\\\\時間 [sec]" & vbTab &
        "Total time from start." & vbTab &
        "スタートからの経過時間。" & vbTab &
        "HeaderText1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\Output freq. [Hz]" & vbTab &
        "\\\\\\\出力周波数 [Hz]" & vbTab &
        "Frequency of output AC voltage.\*Ignore it when DC mode." & vbTab &
        "出力AC電圧の周波数。\※DCモードでは無視されます。" & vbTab &
        "HeaderText2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\Carrier freq. [kHz]" & vbTab &
        "\\\\\\\キャリア周波数 [kHz]" & vbTab &
        "Frequency of IGBT switching." & vbTab &
        "IGBTのスイッチング周波数。" & vbTab &
        "HeaderText3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\Output current [Arms] [A](DC)" & vbTab &
        "\\\\\\\出力　電流 [Arms] [A](DC)" & vbTab &
        "Output current. Input effective value in AC, maximum value in DC." & vbTab &
        "出力電流。ACでは実効値、DCでは最大値を入力して下さい。" & vbTab &
        "HeaderText4" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\Power factor" & vbTab &
        "\\\\\\\力率" & vbTab &
        "*Ignore it when DC mode." & vbTab &
        "※DCモードでは無視してください。" & vbTab &
        "HeaderText5" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\Duty (DC) Mod rate (2,3arm)" & vbTab &
        "\\\\\\\デューティ (DC)　　　変調率 (2,3arm)" & vbTab &
        "The ratio between DC link voltage and output voltage(maximum value).\*If DC mode, this column is for Duty." & vbTab &
        "DCリンク電圧と出力電圧(最大値)の比。\※DCモードではDuty比の欄となります。" & vbTab &
        "HeaderText6" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\DC link Volt. [V]" & vbTab &
        "\\\\\\\DCリンク  電圧[V]" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "HeaderText7" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\mod. DC(1) 2arm(2) 3arm(3)" & vbTab &
        "\\\\\\\変調； DC(1) 2相(2) 3相(3)" & vbTab &
        "Modulation mode: It is selected in each section.\Input 1 or 2 or 3." & vbTab &
        "変調方式: 時間区分ごとに選択できます。\1か2か3を入力してください。" & vbTab &
        "HeaderText8" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "\\\\\\\Initial condition" & vbTab &
        "\\\\\\\初期条件" & vbTab &
        "Initial condition" & vbTab &
        "初期条件" & vbTab &
        "Initialcell" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Copy   (Ctr+C)" & vbTab &
        "コピー    (Ctr+C)" & vbTab &
        "Copy and paste can be done from excel and so on.\Shortcut key also can be used." & vbTab &
        "エクセルその他からコピー&ペーストできます。\ショートカットも使用可能です。" & vbTab &
        "CopyToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Cut     (Ctr+X)" & vbTab &
        "切り取り  (Ctr+X)" & vbTab &
        "Copy and paste can be done from excel and so on.\Shortcut key also can be used." & vbTab &
        "エクセルその他からコピー&ペーストできます。\ショートカットも使用可能です。" & vbTab &
        "CutToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Paste  (Ctr+V)" & vbTab &
        "貼り付け (Ctr+V)" & vbTab &
        "Copy and paste can be done from excel and so on.\Shortcut key also can be used." & vbTab &
        "エクセルその他からコピー&ペーストできます。\ショートカットも使用可能です。" & vbTab &
        "PasteToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Insert" & vbTab &
        "挿入" & vbTab &
        "Copy and paste can be done from excel and so on.\Shortcut key also can be used." & vbTab &
        "エクセルその他からコピー&ペーストできます。\ショートカットも使用可能です。" & vbTab &
        "InsertToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Insert copy" & vbTab &
        "コピーを挿入" & vbTab &
        "Copy and paste can be done from excel and so on.\Shortcut key also can be used." & vbTab &
        "エクセルその他からコピー&ペーストできます。\ショートカットも使用可能です。" & vbTab &
        "InsertCopyToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Clear   (Del)" & vbTab &
        "消去     (Del)" & vbTab &
        "Copy and paste can be done from excel and so on.\Shortcut key also can be used." & vbTab &
        "エクセルその他からコピー&ペーストできます。\ショートカットも使用可能です。" & vbTab &
        "ClearToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Delete" & vbTab &
        "削除" & vbTab &
        "Copy and paste can be done from excel and so on.\Shortcut key also can be used." & vbTab &
        "エクセルその他からコピー&ペーストできます。\ショートカットも使用可能です。" & vbTab &
        "DeleteToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form1" & vbTab &
        "Inverter loss [W]" & vbTab &
        "インバータ損失 [W]" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "\\\\\Inverter loss [W]" & vbTab &
        "\\\\\インバータ損失 [W]" & vbTab &
        "Inverter loss per 1arm. The value is average of 1cycle." & vbTab &
        "1アーム当たりのインバータ損失。1周期の平均値を表示。" & vbTab &
        "GroupBoxText2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "IGBT" & vbTab &
        "IGBT" & vbTab &
        "IGBT loss per 1arm. The value is average of 1cycle." & vbTab &
        "1アーム当たりのIGBT損失。1周期の平均値を表示。" & vbTab &
        "Label10" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Saturation" & vbTab &
        "導通損失" & vbTab &
        "IGBT saturation loss per 1arm. The value is average of 1cycle." & vbTab &
        "1アーム当たりのIGBT導通損失。1周期の平均値を表示。" & vbTab &
        "Label11" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Turn on" & vbTab &
        "ターンオン" & vbTab &
        "Turn on loss per 1arm. The value is average of 1cycle." & vbTab &
        "1アーム当たりのターンオン損失。1周期の平均値を表示。" & vbTab &
        "Label12" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Turn off" & vbTab &
        "ターンオフ" & vbTab &
        "Turn off loss per 1arm. The value is average of 1cycle." & vbTab &
        "1アーム当たりのターンオフ損失。1周期の平均値を表示。" & vbTab &
        "Label13" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "FWD" & vbTab &
        "FWD" & vbTab &
        "FWD loss per 1arm. The value is average of 1cycle." & vbTab &
        "1アーム当たりのFWD損失。1周期の平均値を表示。" & vbTab &
        "Label14" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Forward" & vbTab &
        "導通損失" & vbTab &
        "FWD forward loss per 1arm. The value is average of 1cycle." & vbTab &
        "1アーム当たりのFWD導通損失。1周期の平均値を表示。" & vbTab &
        "Label16" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Recovery" & vbTab &
        "逆回復" & vbTab &
        "Recovery loss per 1arm. The value is average of 1cycle." & vbTab &
        "1アーム当たりの逆回復損失。1周期の平均値を表示。" & vbTab &
        "Label18" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "IGBT+FWD" & vbTab &
        "IGBT+FWD" & vbTab &
        "Inverter loss per 1arm. The value is average of 1cycle." & vbTab &
        "1アーム当たりのインバータ損失。1周期の平均値を表示。" & vbTab &
        "Label19" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Junction Temp. [deg.C]" & vbTab &
        "チップ接合部温度 [deg.C]" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "\\\\\Junction Temp. [deg.C]" & vbTab &
        "\\\\\チップ接合部温度 [deg.C]" & vbTab &
        "Junction temperature of chip." & vbTab &
        "チップ接合部の温度。" & vbTab &
        "GroupBoxText3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "dTjc max." & vbTab &
        "dTjc max." & vbTab &
        "Temperature difference between IGBT-junction and case.\The value is maximum of 1cycle." & vbTab &
        "IGBT接合部とケースの温度差。1周期の最大値を表示。" & vbTab &
        "Label20" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "dTjc ave." & vbTab &
        "dTjc ave." & vbTab &
        "Temperature difference between IGBT-junction and case.\The value is average of 1cycle." & vbTab &
        "IGBT接合部とケースの温度差。1周期の平均値を表示。" & vbTab &
        "Label21" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Tj max." & vbTab &
        "Tj max." & vbTab &
        "Junction temperature of IGBT.\The value is maximum of 1cycle." & vbTab &
        "IGBT接合部の温度。1周期の最大値を表示。" & vbTab &
        "Label22" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Tj ave." & vbTab &
        "Tj ave." & vbTab &
        "Junction temperature of IGBT.\The value is average of 1cycle." & vbTab &
        "IGBT接合部の温度。1周期の平均値を表示。" & vbTab &
        "Label23" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "dTjc max." & vbTab &
        "dTjc max." & vbTab &
        "Temperature difference between FWD-junction and case.\The value is maximum of 1cycle." & vbTab &
        "FWD接合部とケースの温度差。1周期の最大値を表示。" & vbTab &
        "Label24" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "dTjc ave." & vbTab &
        "dTjc ave." & vbTab &
        "Temperature difference between FWD-junction and case.\The value is average of 1cycle." & vbTab &
        "FWD接合部とケースの温度差。1周期の平均値を表示。" & vbTab &
        "Label25" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Tj max." & vbTab &
        "Tj max." & vbTab &
        "Junction temperature of FWD.\The value is maximum of 1cycle." & vbTab &
        "FWD接合部の温度。1周期の最大値を表示。" & vbTab &
        "Label26" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Tj ave." & vbTab &
        "Tj ave." & vbTab &
        "Junction temperature of FWD.\The value is average of 1cycle." & vbTab &
        "FWD接合部の温度。1周期の平均値を表示。" & vbTab &
        "Label27" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Tc, Th [deg.C]" & vbTab &
        "Tc, Th [deg.C]" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox4" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "\\\\\Tc, Th [deg.C]" & vbTab &
        "\\\\\Tc, Th [deg.C]" & vbTab &
        "Case temperature and heat sink temperature." & vbTab &
        "ケース温度とヒートシンク温度。" & vbTab &
        "GroupBoxText4" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Tc max." & vbTab &
        "Tc max." & vbTab &
        "Case temperature.\The value is maximum of 1cycle." & vbTab &
        "ケース温度。1周期の最大値を表示。" & vbTab &
        "Label28" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Tc ave." & vbTab &
        "Tc ave." & vbTab &
        "Case temperature.\The value is average of 1cycle." & vbTab &
        "ケース温度。1周期の平均値を表示。" & vbTab &
        "Label29" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Th max." & vbTab &
        "Th max." & vbTab &
        "Heat sink temperature.\The value is maximum of 1cycle." & vbTab &
        "ヒートシンク温度。1周期の最大値を表示。" & vbTab &
        "Label30" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Th ave." & vbTab &
        "Th ave." & vbTab &
        "Heat sink temperature.\The value is average of 1cycle." & vbTab &
        "ヒートシンク温度。1周期の平均値を表示。" & vbTab &
        "Label31" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Ta" & vbTab &
        "Ta" & vbTab &
        "Ambient temperature.\*Ta can be change." & vbTab &
        "周囲温度。\変更可能" & vbTab &
        "Label32" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Drive condition" & vbTab &
        "運転条件" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "GroupBox1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "\\\\\Drive condition" & vbTab &
        "\\\\\運転条件" & vbTab &
        "Inverter drive condition." & vbTab &
        "インバータ運転条件。" & vbTab &
        "GroupBoxText1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "fo [Hz]" & vbTab &
        "fo [Hz]" & vbTab &
        "Frequency of output AC voltage.\*Ignore it when DC mode." & vbTab &
        "出力AC電圧の周波数。\※DCモードでは無視されます。" & vbTab &
        "Label1" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "fc [kHz]" & vbTab &
        "fc [kHz]" & vbTab &
        "Frequency of IGBT switching." & vbTab &
        "IGBTのスイッチング周波数。" & vbTab &
        "Label2" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Ic [Arms]_Ic [A]" & vbTab &
        "Ic [Arms]_Ic [A]" & vbTab &
        "Output current. Input effective value in AC, maximum value in DC." & vbTab &
        "出力電流。ACでは実効値、DCでは最大値を入力して下さい。" & vbTab &
        "Label3" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Power\factor" & vbTab &
        "力率" & vbTab &
        "*Ignore it when DC mode." & vbTab &
        "※DCモードでは無視してください。" & vbTab &
        "Label4" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Mod. Rate_Duty" & vbTab &
        "変調率_デューティ比" & vbTab &
        "The ratio between DC link voltage and output voltage(maximum value)." & vbTab &
        "DCリンク電圧と出力電圧(最大値)の比。" & vbTab &
        "Label5" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Vdc [V]" & vbTab &
        "Vdc [V]" & vbTab &
        "DC link voltage." & vbTab &
        "DCリンク電圧。" & vbTab &
        "Label6" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Rg(on)" & vbTab &
        "Rg(on)" & vbTab &
        "Gate resistance used for IGBT switching on." & vbTab &
        "IGBTのオン時に使用されるゲート抵抗。" & vbTab &
        "Label7" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Rg(off)" & vbTab &
        "Rg(off)" & vbTab &
        "Gate resistance used for IGBT switching off." & vbTab &
        "IGBTのオフ時に使用されるゲート抵抗。" & vbTab &
        "Label8" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Mode" & vbTab &
        "変調モード" & vbTab &
        "Modulation mode of inverter drive.\DC(1) 2arm(2) 3arm(3)" & vbTab &
        "インバータ動作における変調方式。DC(1) 2相(2) 3相(3)。" & vbTab &
        "Label9" & vbTab & "TRUE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Print" & vbTab &
        "印刷" & vbTab &
        "The image of this window is printed." & vbTab &
        "このウィンドウのイメージが印刷されます。" & vbTab &
        "Button3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Save image" & vbTab &
        "画像セーブ" & vbTab &
        "The image of this window is saved." & vbTab &
        "このウィンドウのイメージがセーブされます。" & vbTab &
        "Button1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Data export" & vbTab &
        "数値セーブ" & vbTab &
        "Data of calculation result is exported." & vbTab &
        "計算結果データが出力されます。" & vbTab &
        "Button2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Close" & vbTab &
        "閉じる" & vbTab &
        "This window is closed." & vbTab &
        "このウィンドウを閉じます。" & vbTab &
        "Button4" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Bring this curve to the top" & vbTab &
        "このカーブを最前面に" & vbTab &
        "Clicked curve is brought to the top layer." & vbTab &
        "クリックしたカーブが最前面に移動します。" & vbTab &
        "BringToTopToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Copy data to clipboard" & vbTab &
        "クリップボードへデータをコピー" & vbTab &
        "Data of curve is copied to the clipboard." & vbTab &
        "カーブのデータがクリップボードにコピーされます。" & vbTab &
        "CopyToClipboardToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Read coordinates" & vbTab &
        "座標を読む" & vbTab &
        "Click the graph region, then coordinates of clicked point are displayed.\*It is also copied to clipboard.\\Click more than 0.5 sec, nearest point of curve are read." & vbTab &
        "グラフ領域をクリックすると、クリックした点の座標が表示されます。\※座標はクリップボードにもコピーされます。\\0.5秒以上押すと、一番近いグラフ点が読まれます。" & vbTab &
        "PointReadToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "This curve data" & vbTab &
        "このカーブのデータ" & vbTab &
        "Data of clicked curve is copied to the clipboard." & vbTab &
        "クリックしたカーブのデータがクリップボードにコピーされます。" & vbTab &
        "ThisCurveToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Every curve data" & vbTab &
        "全カーブのデータ" & vbTab &
        "Data of every curve is copied to the clipboard." & vbTab &
        "全カーブのデータがクリップボードにコピーされます。" & vbTab &
        "EveryCurveToolStripMenuItem1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Focus on this curve" & vbTab &
        "このカーブのみ読む" & vbTab &
        "The nearest point of clicked curve only is read.\Other curves are ignored. " & vbTab &
        "選択したカーブから一番近い点を読み取ります。\※他のカーブは無視されます。" & vbTab &
        "FocusOnThisCurveToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Focus on every curve" & vbTab &
        "全カーブを読む" & vbTab &
        "The nearest point of every curve is read." & vbTab &
        "全カーブのうち、一番近い点を読み取ります。" & vbTab &
        "EveryCurveToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Clear coordinates　" & vbTab &
        "座標表示の消去" & vbTab &
        "Number displays of coordinates are cleared." & vbTab &
        "座標の読み取り表示を消去します。" & vbTab &
        "ClearCoordinateDisplayToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Full range" & vbTab &
        "全範囲を表示" & vbTab &
        "Full range of every curve data is displayed." & vbTab &
        "全カーブの全データ範囲を表示します。" & vbTab &
        "PlotFullRangeToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Copy data to clipboard" & vbTab &
        "クリップボードへデータをコピー" & vbTab &
        "Numbers in all boxes are copied to the clipboard." & vbTab &
        "全ボックスの数値データがクリップボードにコピーされます。" & vbTab &
        "CopyDataToClipboardToolStripMenuItem" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form2" & vbTab &
        "Change axis range" & vbTab &
        "軸の表示範囲変更" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "Form3" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form3" & vbTab &
        "Input new range:" & vbTab &
        "軸の表示範囲を入力してください。" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "Label1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form3" & vbTab &
        "Change axis range" & vbTab &
        "軸の表示範囲変更" & vbTab &
        "" & vbTab &
        "" & vbTab &
        "Button1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form3" & vbTab &
        "Full range" & vbTab &
        "全範囲表示" & vbTab &
        "Full range of every curve data is displayed." & vbTab &
        "全カーブの全データ範囲を表示します。" & vbTab &
        "Button2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form3" & vbTab &
        "Log." & vbTab &
        "対数" & vbTab &
        "This axis is plotted in log. Scale." & vbTab &
        "この軸を対数表示します。" & vbTab &
        "RadioButton1" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form3" & vbTab &
        "Antilog." & vbTab &
        "真数" & vbTab &
        "This axis is plotted in antilog. Scale." & vbTab &
        "この軸を真数表示します。" & vbTab &
        "RadioButton2" & vbTab & "FALSE" & vbTab & "Control" & vbTab & "Form3" & vbTab &
        "http://www.module-finder.example/en/" & vbTab &
        "http://www.module-finder.example/jp/" & vbTab &
        "http://www.module-finder.example/cn/" & vbTab & vbTab &
        "search_agree" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.module-finder.example/en/search.cfm" & vbTab &
        "http://www.module-finder.example/jp/search.cfm" & vbTab &
        "http://www.module-finder.example/cn/search.cfm" & vbTab & vbTab &
        "search" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.semi-docs.example/device/semi/technical/application/index.html" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/index.html" & vbTab &
        "http://www.semi-docs-cn.example/device/semi/technical/application/index.html" & vbTab & vbTab &
        "tech_portal" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.semi-docs.example/device/semi/technical/application/igbt_app_manual.html" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/igbt_app_manual.html" & vbTab &
        "http://www.semi-docs-cn.example/device/semi/technical/application/igbt_app_manual.html" & vbTab & vbTab &
        "igbt_app_manual" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.semi-docs.example/device/semi/technical/application/ipm_app_manual.html" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/ipm_app_manual.html" & vbTab &
        "http://www.semi-docs-cn.example/device/semi/technical/application/ipm_app_manual.html" & vbTab & vbTab &
        "ipm_app_manual" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.semi-docs.example/device/semi/technical/application/igbt_u_tech.html" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/igbt_u_tech.html" & vbTab &
        "http://www.semi-docs-cn.example/device/semi/technical/application/igbt_u_tech.html" & vbTab & vbTab &
        "igbt_u_app_manual" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.semi-docs.example/device/semi/technical/application/pdf/IGBT_S_Tech_E.pdf" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/pdf/IGBT_S_Tech_J.pdf" & vbTab &
        "http://www.semi-docs-cn.example/device/semi/technical/application/pdf/IGBT_S_Tech_E.pdf" & vbTab & vbTab &
        "igbt_s_app_manual" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.semi-docs.example/device/semi/technical/application/pdf/IGBT_U2_Tech_E.pdf" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/pdf/IGBT_U2_Tech_J.pdf" & vbTab &
        "http://www.semi-docs-cn.example/device/semi/technical/application/pdf/IGBT_U2_Tech_E.pdf" & vbTab & vbTab &
        "igbt_u2_app_manual" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.semi-docs.example/device/semi/technical/application/pdf/IGBT_U4_1200_Tech_E.pdf" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/pdf/IGBT_U4_1200_Tech_J.pdf" & vbTab &
        "http://www.semi-docs-cn.example/device/semi/technical/application/pdf/IGBT_U4_1200_Tech_E.pdf" & vbTab & vbTab &
        "igbt_u4_1200_app_manual" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/pdf/IGBT_U4_1700_Tech_J.pdf" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/pdf/IGBT_U4_1700_Tech_J.pdf" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/application/pdf/IGBT_U4_1700_Tech_J.pdf" & vbTab & vbTab &
        "igbt_u4_1700_app_manual" & vbTab & vbTab & "URL" & vbTab & "Form1" & vbTab &
        "http://www.semi-docs.example/device/semi/technical/design/dg_igbt_sim.html" & vbTab &
        "http://www.semi-docs-jp.example/products/semiconductor/technical/design/dg_igbt_sim.html" & vbTab &
        "http://www.semi-docs-cn.example/device/semi/technical/design/dg_igbt_sim.html" & vbTab & vbTab &
        "sim_download" & vbTab & vbTab & "URL" & vbTab & "Form1"

        ' Each call returns a new array. A caller that replaces list(0) does not change what the
        ' next call returns.
        Return list

    End Function


    ''' <summary>
    ''' Reads the module parameter file that vbfunction.crrandomdata wrote, for vbfunction.decode.
    ''' Returns "" when the user cancels the retry, which makes readmodule close the program.
    ''' </summary>
    Shared Function mpara() As String
        Dim m As Dictionary(Of String, String) = Form1.msg(0)
        ' Builds the full path from the folder of the running executable, a fixed subfolder and
        ' the file name. The subfolder name contains spaces and parentheses, and Path.Combine
        ' places it as a single segment. The three-argument overload adds one separator between
        ' each part and needs no trailing backslash on StartupPath.
        Dim file As String = IO.Path.Combine(Application.StartupPath, "system (never touch or erase)", "mpara.bin")
        ' Passes the path and the three texts to fscheck, in the order retry1, retry2, cancel. An
        ' open FileStream is expected back, or Nothing. In the table, the first text is the
        ' file-load-error header, the second is the "is occupied or lost ... press retry" body,
        ' and the third is the "Program start fail" text.
        Dim fs As IO.FileStream = vbfunction.fscheck(file, {m("readpara_retry1"), m("readpara_retry2"), m("readpara_cancel")})
        ' Stops here when no stream came back, so the StreamReader below is never built on Nothing
        ' (which would throw ArgumentNullException). A file that opens but holds no bytes also
        ' yields "" from ReadToEnd. The caller therefore gets the same empty result for both cases
        ' and cannot tell them apart.
        If fs Is Nothing Then Return ""
        ' Decodes the bytes as ASCII. Any byte above 0x7F becomes '?' in the result rather than
        ' raising an error. This overload still checks for a byte order mark, so a file beginning
        ' with one is decoded by the marked encoding instead.
        Dim sr As New IO.StreamReader(fs, System.Text.Encoding.ASCII)
        ' Assigning to the function name sets the value returned at End Function. ReadToEnd reads
        ' everything from the stream's current position to its end into one string held in memory.
        ' Any exception it raises passes straight to the caller.
        mpara = sr.ReadToEnd()
        ' Closing the reader also closes the FileStream it wraps, which releases the file handle.
        ' Other code can then open mpara.bin again in the same session.
        sr.Close()
    End Function
End Class
