Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.FileIO.SpecialDirectories
Imports System.Media
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes every output from the current inputs. It handles the value, club, setting and tab
    ''' events together, so any change redoes the whole calculation. Text boxes trigger it on
    ''' Validated, so typing alone does not refresh the outputs until focus leaves the box. TextBox2
    ''' also triggers it on GotFocus.
    ''' </summary>
    Private Sub Recalculate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Enter, TextBox1.Validated, TextBox3.Validated, TextBox5.Validated, TextBox4.Validated, TextBox2.Validated, TextBox2.GotFocus, ComboBox1.SelectedIndexChanged, CheckBox2.CheckedChanged, RadioButton4.CheckedChanged, RadioButton3.CheckedChanged, RadioButton2.CheckedChanged, RadioButton1.CheckedChanged, RadioButton15.CheckedChanged, RadioButton14.CheckedChanged, RadioButton13.CheckedChanged, RadioButton12.CheckedChanged, RadioButton11.CheckedChanged, RadioButton10.CheckedChanged, RadioButton9.CheckedChanged, RadioButton8.CheckedChanged, RadioButton7.CheckedChanged, RadioButton6.CheckedChanged, RadioButton5.CheckedChanged, ComboBox2.SelectedIndexChanged

        ' Any box that IsNumeric rejects, including an empty one, counts as 0. Parsing follows the
        ' current culture.
        If IsNumeric(TextBox1.Text) = True Then
            ' The wind is kept as a magnitude only; its direction comes from TextBox2. It scales
            ' both the first split into windV and windH and the recomputed components of the
            ' second pass. A value of 0 stops every club block from writing its outputs.
            wind = CSng(TextBox1.Text)
        Else
            ' An empty or non-numeric wind becomes 0. That makes windV, windH, y0 and y1 all 0,
            ' and the labels and the two other forms keep what they showed before.
            wind = 0
        End If
        If IsNumeric(TextBox2.Text) = True Then
            ' The direction is read in degrees with no range check. It only reaches Cos and Sin,
            ' and it is added to the drift angle, so 390 behaves like 30 and -90 like 270.
            dir = CSng(TextBox2.Text)
        Else
            dir = 0
        End If
        If IsNumeric(TextBox3.Text) = True Then
            ' Distance is compared against the carry anchors of the selected club to find a power,
            ' and later divides the sideways drift inside Atan. Example: 275 with the first club
            ' at entry 35, with no height and no drop, lands in the 95..100 band.
            dist = CSng(TextBox3.Text)
        Else
            dist = 0
        End If
        If IsNumeric(TextBox4.Text) = True Then
            ' The height difference is scaled per loft entry in the first club block. Every other
            ' block uses it unscaled as effectiveHeight. The clamp below runs before either use.
            heightDiff = CSng(TextBox4.Text)
        Else
            heightDiff = 0
        End If
        If IsNumeric(TextBox5.Text) = True Then
            ' Slope is added unscaled to the final sideways offset of every club. In the first
            ' club block it is also added to the first-pass drift, so there it also changes the
            ' turned wind direction used in the second pass.
            slope = CSng(TextBox5.Text)
        Else
            slope = 0
        End If
        ' A negative distance is treated as 0. The outputs below are then left unchanged by the
        ' wind and distance check at the end of each club block.
        If dist < 0 Then
            dist = 0
        End If
        ' The height difference is held to -22..16 before any fitted polynomial below uses it. So
        ' heightDiff = 30 is evaluated as 16.
        Select Case heightDiff
            ' Values inside the range, including 0, pass through unchanged, and -30 becomes -22.
            ' The clamp acts on the raw value, so a loft scale applied later can push the
            ' polynomial input past these limits. For example, 16 at entry 15 becomes 17.78.
            Case Is < -22
                heightDiff = -22
            Case Is > 16
                heightDiff = 16
        End Select
        ' All these locals are Single and start at 0 on each call. Any value a club block does not
        ' assign reads as 0, not as a leftover from an earlier run. This covers the base values
        ' when no loft entry matches, the drops when the index is out of range, and the
        ' odd-numbered anchors in the three-anchor block.
        Dim base0, base1, base2, base3, base4 As Single
        Dim baseHor0, baseHor1, baseHor2, baseHor3, baseHor4 As Single
        Dim baseVer0, baseVer1, baseVer2, baseVer3, baseVer4 As Single
        Dim fall0, fall1, fall2, fall3, fall4 As Single
        Dim drop0, drop1, drop2, drop3, drop4 As Single
        ' The index 5 members of car, hor and ver and their steps are set only by the 0..60 % club
        ' block, whose scale has six anchors instead of five.
        Dim car0, car1, car2, car3, car4, car5 As Single
        Dim carStep0, carStep1, carStep2, carStep3, carStep4, carStep5 As Single
        Dim hor0, hor1, hor2, hor3, hor4, hor5 As Single
        Dim horStep0, horStep1, horStep2, horStep3, horStep4, horStep5 As Single
        Dim ver0, ver1, ver2, ver3, ver4, ver5 As Single
        Dim verStep0, verStep1, verStep2, verStep3, verStep4, verStep5 As Single
        ' power is the wind-free power read from distance, and power2 is that power after the
        ' first along-axis correction. verFactor/verShift and verFactor2/verShift2 hold the
        ' along-axis factor and its distance effect for the first and second pass.
        Dim power, power2, verFactor, verShift, horFactor, verFactor2, verShift2 As Single
        ' wind2 is the first-pass sideways drift, wind3 its angle in degrees and wind4 the turned
        ' direction. y0 and y1 are the along-axis and sideways wind for the second pass, and x0 is
        ' the final offset expressed in bx.
        Dim wind2, wind3, wind4, y0, y1, x0 As Single
        ' awind0 is the final power, awind1 the sideways factor at that power and awind2 the final
        ' sideways offset. These three, with x0, are the only values that reach the labels and the
        ' two other forms.
        Dim awind0, awind1, awind2 As Single

        ' Splits the wind into a component along the dir = 0 axis (windV) and one across it
        ' (windH), with dir in degrees. Example: wind 4, dir 30 gives windV 3.46 and windH 2.0.
        windV = Math.Cos(dir / 180 * PI) * wind
        ' windH is positive for directions between 0 and 180 degrees and negative between 180 and
        ' 360, so the sign of every sideways result follows it. Example: dir 270 with wind 4 gives
        ' windH -4 and windV about 0.
        windH = Math.Sin(dir / 180 * PI) * wind

        '风速设定(全部)-----------------------------------------------------------------------------------------------------------------
        Label2.Text = Format(Math.Cos(dir / 180 * PI), "0.##")
        ' These two labels show the cos and sin factors to two decimals, not the wind components.
        Label6.Text = Format(Math.Sin(dir / 180 * PI), "0.##")
        '-------------------------------------------------------------------------------------------------------------
        If RadioButton1.Checked = True Then
            ' The case values are compared with the combo text after numeric conversion. Text
            ' matching none of 15 to 35 leaves every base value at zero.
            Select Case ComboBox2.Text
                'WOODS--------------------------------------------------------------------------------------------------
                Case 35
                    ' Each loft entry scales the height difference before the polynomials use it.
                    ' Entry 25 is the reference with factor 1, higher entries shrink it and lower
                    ' entries enlarge it.
                    effectiveHeight = heightDiff * 0.908521303258145
                    ' base0..base4 are the carry distances at 100, 95, 90, 85 and 80 % power for
                    ' this entry, with no height difference and no drop. Here adjacent anchors are
                    ' about 15.5 to 16.5 apart, and that spacing sets the per-percent steps below.
                    base0 = 285.17
                    base1 = 268.68
                    base2 = 252.33
                    base3 = 236.21
                    base4 = 220.74
                    ' baseHor0..baseHor4 are the sideways wind factors at the same five anchors
                    ' with no height difference. They fall with power, so a shot read at a lower
                    ' power takes less sideways drift per unit of wind.
                    baseHor0 = 1.46783
                    baseHor1 = 1.22672
                    baseHor2 = 1.03415
                    baseHor3 = 0.87979
                    baseHor4 = 0.73963
                    ' baseVer0..baseVer4 are the matching along-axis factors. At each anchor they
                    ' sit below the sideways factor, for example 1.10951 against 1.46783 at 100 %.
                    baseVer0 = 1.10951
                    baseVer1 = 0.93613
                    baseVer2 = 0.7988
                    baseVer3 = 0.67664
                    baseVer4 = 0.57947

                Case 34
                    ' Moving one entry changes the scale by about 0.009 to 0.011 and the base
                    ' carry by about 2. Example: heightDiff 10 becomes 9.17 here, against 9.09 at
                    ' entry 35.
                    effectiveHeight = heightDiff * 0.917293233082707
                    base0 = 283.18
                    base1 = 266.72
                    base2 = 250.4
                    base3 = 234.31
                    base4 = 218.88
                    baseHor0 = 1.45522
                    baseHor1 = 1.22042
                    baseHor2 = 1.02785
                    baseHor3 = 0.86929
                    baseHor4 = 0.73543
                    baseVer0 = 1.10403
                    baseVer1 = 0.93065
                    baseVer2 = 0.79332
                    baseVer3 = 0.6739
                    baseVer4 = 0.57674

                Case 33
                    effectiveHeight = heightDiff * 0.926065162907268
                    base0 = 281.18
                    base1 = 264.74
                    base2 = 248.45
                    base3 = 232.41
                    base4 = 217.02
                    baseHor0 = 1.44262
                    baseHor1 = 1.21412
                    baseHor2 = 1.01734
                    baseHor3 = 0.86298
                    baseHor4 = 0.72912
                    baseVer0 = 1.09856
                    baseVer1 = 0.92518
                    baseVer2 = 0.78785
                    baseVer3 = 0.66842
                    baseVer4 = 0.57126

                Case 32
                    effectiveHeight = heightDiff * 0.934837092731829
                    base0 = 279.17
                    base1 = 262.75
                    base2 = 246.5
                    base3 = 230.49
                    base4 = 215.14
                    baseHor0 = 1.43422
                    baseHor1 = 1.20151
                    baseHor2 = 1.01104
                    baseHor3 = 0.85878
                    baseHor4 = 0.72702
                    baseVer0 = 1.09034
                    baseVer1 = 0.9197
                    baseVer2 = 0.78237
                    baseVer3 = 0.66295
                    baseVer4 = 0.56852

                Case 31
                    effectiveHeight = heightDiff * 0.943609022556391
                    base0 = 277.14
                    base1 = 260.75
                    base2 = 244.52
                    base3 = 228.55
                    base4 = 213.25
                    baseHor0 = 1.42581
                    baseHor1 = 1.19731
                    baseHor2 = 1.00474
                    baseHor3 = 0.84828
                    baseHor4 = 0.71652
                    baseVer0 = 1.08487
                    baseVer1 = 0.91422
                    baseVer2 = 0.77964
                    baseVer3 = 0.66295
                    baseVer4 = 0.56578

                Case 30
                    ' Example: heightDiff -22, the lower clamp limit, becomes -20.98 at this
                    ' entry, so the polynomials see a slightly smaller drop in height than
                    ' entered.
                    effectiveHeight = heightDiff * 0.953634085213032
                    base0 = 275.1
                    base1 = 258.73
                    base2 = 242.54
                    base3 = 226.61
                    base4 = 211.35
                    baseHor0 = 1.41111
                    baseHor1 = 1.1805
                    baseHor2 = 0.99633
                    baseHor3 = 0.84408
                    baseHor4 = 0.71442
                    baseVer0 = 1.07666
                    baseVer1 = 0.90875
                    baseVer2 = 0.77416
                    baseVer3 = 0.65473
                    baseVer4 = 0.56031
                Case 29
                    effectiveHeight = heightDiff * 0.961779448621554
                    base0 = 273.04
                    base1 = 256.7
                    base2 = 240.54
                    base3 = 224.65
                    base4 = 209.44
                    baseHor0 = 1.40481
                    baseHor1 = 1.1805
                    baseHor2 = 0.99003
                    baseHor3 = 0.83987
                    baseHor4 = 0.71022
                    baseVer0 = 1.07118
                    baseVer1 = 0.90327
                    baseVer2 = 0.76868
                    baseVer3 = 0.652
                    baseVer4 = 0.55483
                Case 28
                    effectiveHeight = heightDiff * 0.971177944862155
                    base0 = 270.97
                    base1 = 254.65
                    base2 = 238.53
                    base3 = 222.67
                    base4 = 207.51
                    baseHor0 = 1.3901
                    baseHor1 = 1.1658
                    baseHor2 = 0.98163
                    baseHor3 = 0.83147
                    baseHor4 = 0.69761
                    baseVer0 = 1.06297
                    baseVer1 = 0.8978
                    baseVer2 = 0.76321
                    baseVer3 = 0.64926
                    baseVer4 = 0.5521

                Case 27
                    effectiveHeight = heightDiff * 0.981203007518797
                    base0 = 268.88
                    base1 = 252.59
                    base2 = 236.5
                    base3 = 220.69
                    base4 = 205.57
                    baseHor0 = 1.3859
                    baseHor1 = 1.15949
                    baseHor2 = 0.97533
                    baseHor3 = 0.82307
                    baseHor4 = 0.69341
                    baseVer0 = 1.05749
                    baseVer1 = 0.89232
                    baseVer2 = 0.75773
                    baseVer3 = 0.64378
                    baseVer4 = 0.54936


                Case 26
                    effectiveHeight = heightDiff * 0.990601503759399
                    base0 = 266.78
                    base1 = 250.51
                    base2 = 234.46
                    base3 = 218.69
                    base4 = 203.62
                    baseHor0 = 1.3901
                    baseHor1 = 1.1721
                    baseHor2 = 0.98583
                    baseHor3 = 0.83777
                    baseHor4 = 0.70181
                    baseVer0 = 1.04928
                    baseVer1 = 0.88685
                    baseVer2 = 0.75226
                    baseVer3 = 0.63831
                    baseVer4 = 0.54388

                Case 25
                    ' Reference entry: the height difference is used unscaled.
                    effectiveHeight = heightDiff
                    ' As the reference entry, its base0 is 264.66. Entries above it add roughly 2
                    ' per step, up to 285.17 at 35. Entries below it subtract about 2.1 to 2.3 per
                    ' step, down to 242.54 at 15.
                    base0 = 264.66
                    base1 = 248.42
                    base2 = 232.4
                    base3 = 216.67
                    base4 = 201.65
                    baseHor0 = 1.3922
                    baseHor1 = 1.1721
                    baseHor2 = 0.98583
                    baseHor3 = 0.83567
                    baseHor4 = 0.70391
                    baseVer0 = 1.0438
                    baseVer1 = 0.88137
                    baseVer2 = 0.74952
                    baseVer3 = 0.63557
                    baseVer4 = 0.54114

                Case 24
                    effectiveHeight = heightDiff * 1.01065162907268
                    base0 = 262.52
                    base1 = 246.31
                    base2 = 230.33
                    base3 = 214.64
                    base4 = 199.67
                    baseHor0 = 1.3838
                    baseHor1 = 1.15739
                    baseHor2 = 0.97112
                    baseHor3 = 0.82727
                    baseHor4 = 0.69551
                    baseVer0 = 1.03833
                    baseVer1 = 0.8759
                    baseVer2 = 0.74404
                    baseVer3 = 0.63283
                    baseVer4 = 0.53841
                Case 23
                    effectiveHeight = heightDiff * 1.02130325814536
                    base0 = 260.37
                    base1 = 244.19
                    base2 = 228.24
                    base3 = 212.6
                    base4 = 197.68
                    baseHor0 = 1.34598
                    baseHor1 = 1.13008
                    baseHor2 = 0.94381
                    baseHor3 = 0.79786
                    baseHor4 = 0.6703
                    baseVer0 = 1.03011
                    baseVer1 = 0.87042
                    baseVer2 = 0.73857
                    baseVer3 = 0.62736
                    baseVer4 = 0.53567
                Case 22
                    effectiveHeight = heightDiff * 1.03132832080201
                    base0 = 258.2
                    base1 = 242.05
                    base2 = 226.14
                    base3 = 210.55
                    base4 = 195.67
                    baseHor0 = 1.32918
                    baseHor1 = 1.11538
                    baseHor2 = 0.93121
                    baseHor3 = 0.78946
                    baseHor4 = 0.6661
                    baseVer0 = 1.02464
                    baseVer1 = 0.86494
                    baseVer2 = 0.73583
                    baseVer3 = 0.62188
                    baseVer4 = 0.53293
                Case 21
                    effectiveHeight = heightDiff * 1.04197994987469
                    base0 = 256.02
                    base1 = 239.9
                    base2 = 224.03
                    base3 = 208.47
                    base4 = 193.66
                    baseHor0 = 1.34808
                    baseHor1 = 1.13008
                    baseHor2 = 0.95012
                    baseHor3 = 0.80416
                    baseHor4 = 0.67871
                    baseVer0 = 1.01642
                    baseVer1 = 0.85673
                    baseVer2 = 0.72762
                    baseVer3 = 0.61914
                    baseVer4 = 0.52472
                Case 20
                    ' Example: heightDiff -10 becomes -10.53 at this entry. A lower entry makes
                    ' the same height count for more in every polynomial below.
                    effectiveHeight = heightDiff * 1.05263157894737
                    base0 = 253.81
                    base1 = 237.73
                    base2 = 221.89
                    base3 = 206.39
                    base4 = 191.62
                    baseHor0 = 1.31867
                    baseHor1 = 1.09437
                    baseHor2 = 0.92071
                    baseHor3 = 0.77895
                    baseHor4 = 0.6535
                    baseVer0 = 1.01095
                    baseVer1 = 0.85126
                    baseVer2 = 0.72488
                    baseVer3 = 0.61367
                    baseVer4 = 0.52198
                Case 19
                    effectiveHeight = heightDiff * 1.06453634085213
                    base0 = 251.59
                    base1 = 235.54
                    base2 = 219.75
                    base3 = 204.29
                    base4 = 189.58
                    baseHor0 = 1.30187
                    baseHor1 = 1.09017
                    baseHor2 = 0.9123
                    baseHor3 = 0.77475
                    baseHor4 = 0.64719
                    baseVer0 = 1.00547
                    baseVer1 = 0.84578
                    baseVer2 = 0.71667
                    baseVer3 = 0.60819
                    baseVer4 = 0.5165
                Case 18
                    effectiveHeight = heightDiff * 1.07581453634085
                    base0 = 249.36
                    base1 = 233.33
                    base2 = 217.58
                    base3 = 202.17
                    base4 = 187.52
                    baseHor0 = 1.28926
                    baseHor1 = 1.07756
                    baseHor2 = 0.906
                    baseHor3 = 0.76215
                    baseHor4 = 0.64509
                    baseVer0 = 0.99726
                    baseVer1 = 0.84304
                    baseVer2 = 0.71393
                    baseVer3 = 0.60545
                    baseVer4 = 0.51377
                Case 17
                    effectiveHeight = heightDiff * 1.08709273182957
                    base0 = 247.1
                    base1 = 231.11
                    base2 = 215.4
                    base3 = 200.04
                    base4 = 185.44
                    baseHor0 = 1.28296
                    baseHor1 = 1.07336
                    baseHor2 = 0.8997
                    baseHor3 = 0.75794
                    baseHor4 = 0.63669
                    baseVer0 = 0.99178
                    baseVer1 = 0.83483
                    baseVer2 = 0.71119
                    baseVer3 = 0.59998
                    baseVer4 = 0.51103
                Case 16
                    effectiveHeight = heightDiff * 1.09962406015038
                    base0 = 244.83
                    base1 = 228.87
                    base2 = 213.21
                    base3 = 197.9
                    base4 = 183.35
                    baseHor0 = 1.27246
                    baseHor1 = 1.06706
                    baseHor2 = 0.88919
                    baseHor3 = 0.75164
                    baseHor4 = 0.62829
                    baseVer0 = 0.98631
                    baseVer1 = 0.82935
                    baseVer2 = 0.70298
                    baseVer3 = 0.5945
                    baseVer4 = 0.50829
                Case 15
                    ' Entry 15 has the largest scale, so the clamped range -22..16 becomes about
                    ' -24.45..17.78 before the polynomials are evaluated.
                    effectiveHeight = heightDiff * 1.11152882205514
                    base0 = 242.54
                    base1 = 226.62
                    base2 = 210.99
                    base3 = 195.74
                    base4 = 181.25
                    baseHor0 = 1.26615
                    baseHor1 = 1.05446
                    baseHor2 = 0.88079
                    baseHor3 = 0.74324
                    baseHor4 = 0.62408
                    baseVer0 = 0.97809
                    baseVer1 = 0.82388
                    baseVer2 = 0.70024
                    baseVer3 = 0.59176
                    baseVer4 = 0.50282
            End Select
            ' The fitted fall terms, one per power anchor (0 = 100 %, 4 = 80 %). At effectiveHeight = 0 each
            ' reduces to its constant, for example fall0 = 0.79727.
            fall0 = 0.79727 + 0.00088098 * effectiveHeight + 0.000022075 * effectiveHeight ^ 2 - 0.0000011005 * effectiveHeight ^ 3 + 0.000000019698 * effectiveHeight ^ 4 + 0.0000000068385 * effectiveHeight ^ 5 + 0.00000000017917 * effectiveHeight ^ 6
            ' fall1..fall4 follow the same pattern at 95, 90, 85 and 80 %. Their constants all sit
            ' near 0.80, but their larger linear terms make the lower-power anchors grow faster
            ' with height. For comparison, fall0 at effectiveHeight 10 is about 0.808.
            fall1 = 0.8001 + 0.0013222 * effectiveHeight + 0.000058403 * effectiveHeight ^ 2 + 0.0000022853 * effectiveHeight ^ 3 + 0.000000063275 * effectiveHeight ^ 4 + 0.00000000026887 * effectiveHeight ^ 5
            fall2 = 0.80239 + 0.0020716 * effectiveHeight + 0.000080587 * effectiveHeight ^ 2 + 0.0000015407 * effectiveHeight ^ 3 + 0.00000021889 * effectiveHeight ^ 4 + 0.000000016906 * effectiveHeight ^ 5 + 0.00000000034756 * effectiveHeight ^ 6
            fall3 = 0.80214 + 0.0025719 * effectiveHeight + 0.00018577 * effectiveHeight ^ 2 + 0.000013078 * effectiveHeight ^ 3 - 0.000000072817 * effectiveHeight ^ 4 - 0.00000005377 * effectiveHeight ^ 5 + 0.0000000013297 * effectiveHeight ^ 6 + 0.00000000028602 * effectiveHeight ^ 7 + 0.0000000000069637 * effectiveHeight ^ 8
            fall4 = 0.80105 + 0.0034289 * effectiveHeight + 0.00033337 * effectiveHeight ^ 2 + 0.000020813 * effectiveHeight ^ 3 - 0.0000013702 * effectiveHeight ^ 4 - 0.00000011296 * effectiveHeight ^ 5 + 0.00000001012 * effectiveHeight ^ 6 + 0.00000000093985 * effectiveHeight ^ 7 + 0.000000000018978 * effectiveHeight ^ 8

            ' ComboBox1 index 0..3 selects multiplier 0, 5, 10 or 15, and CheckBox2 adds 2 to it.
            ' An index outside 0..3 leaves every drop at zero. Example: index 2 with the box
            ' unchecked, effectiveHeight = 0, gives drop0 = 7.97.
            If ComboBox1.SelectedIndex = 0 And CheckBox2.Checked = False Then
                drop0 = 0
                drop1 = 0
                drop2 = 0
                drop3 = 0
                drop4 = 0
            ElseIf ComboBox1.SelectedIndex = 0 And CheckBox2.Checked = True Then
                ' With the box checked the multiplier is 2 even at index 0. Example: fall0 0.797
                ' at no height gives drop0 1.59.
                drop0 = fall0 * 2
                drop1 = fall1 * 2
                drop2 = fall2 * 2
                drop3 = fall3 * 2
                drop4 = fall4 * 2
            ElseIf ComboBox1.SelectedIndex = 1 And CheckBox2.Checked = False Then
                ' Index 1 unchecked multiplies by 5, so fall0 0.797 gives drop0 3.99, which is
                ' taken off the 100 % carry below.
                drop0 = fall0 * 5
                drop1 = fall1 * 5
                drop2 = fall2 * 5
                drop3 = fall3 * 5
                drop4 = fall4 * 5
            ElseIf ComboBox1.SelectedIndex = 1 And CheckBox2.Checked = True Then
                ' Index 1 checked multiplies by 7, giving drop0 5.58 at no height.
                drop0 = fall0 * 7
                drop1 = fall1 * 7
                drop2 = fall2 * 7
                drop3 = fall3 * 7
                drop4 = fall4 * 7
            ElseIf ComboBox1.SelectedIndex = 2 And CheckBox2.Checked = False Then
                ' Each anchor uses its own fall term, so the drops differ slightly across power.
                ' At no height drop4 is 8.01 against drop0 7.97.
                drop0 = fall0 * 10
                drop1 = fall1 * 10
                drop2 = fall2 * 10
                drop3 = fall3 * 10
                drop4 = fall4 * 10
            ElseIf ComboBox1.SelectedIndex = 2 And CheckBox2.Checked = True Then
                ' Index 2 checked multiplies by 12, giving drop0 9.57 at no height.
                drop0 = fall0 * 12
                drop1 = fall1 * 12
                drop2 = fall2 * 12
                drop3 = fall3 * 12
                drop4 = fall4 * 12
            ElseIf ComboBox1.SelectedIndex = 3 And CheckBox2.Checked = False Then
                ' Index 3 unchecked multiplies by 15, giving drop0 11.96 at no height.
                drop0 = fall0 * 15
                drop1 = fall1 * 15
                drop2 = fall2 * 15
                drop3 = fall3 * 15
                drop4 = fall4 * 15
            ElseIf ComboBox1.SelectedIndex = 3 And CheckBox2.Checked = True Then
                ' Index 3 checked is the largest multiplier, 17, giving drop0 13.55 at no height.
                ' The drop comes off every carry anchor, so the same distance reads as a higher
                ' power.
                drop0 = fall0 * 17
                drop1 = fall1 * 17
                drop2 = fall2 * 17
                drop3 = fall3 * 17
                drop4 = fall4 * 17
            End If

            ' Carry distance at each power anchor: car0 is at 100 %, car1 at 95 %, and so on to
            ' car4 at 80 %. It is the base value, less the drop, less a height polynomial. With
            ' entry 35, effectiveHeight = 0 and no drop, car0 = 285.17.
            car0 = base0 - drop0 - 0.78029 * effectiveHeight - 0.0094205 * effectiveHeight ^ 2 - 0.00017637 * effectiveHeight ^ 3 - 0.0000027876 * effectiveHeight ^ 4
            ' Positive height lowers each carry and negative height raises it. Example for car0 at
            ' entry 35 with no drop: effectiveHeight 10 gives about 276.22, and -10 gives about
            ' 292.18.
            car1 = base1 - drop1 - 0.94499 * effectiveHeight - 0.013598 * effectiveHeight ^ 2 - 0.00032756 * effectiveHeight ^ 3 - 0.0000060084 * effectiveHeight ^ 4
            car2 = base2 - drop2 - 1.1213 * effectiveHeight - 0.019217 * effectiveHeight ^ 2 - 0.00061558 * effectiveHeight ^ 3 - 0.000013237 * effectiveHeight ^ 4
            car3 = base3 - drop3 - 1.3252 * effectiveHeight - 0.021946 * effectiveHeight ^ 2 - 0.00078293 * effectiveHeight ^ 3 - 0.000049664 * effectiveHeight ^ 4 - 0.0000012404 * effectiveHeight ^ 5
            car4 = base4 - drop4 - 1.53 * effectiveHeight - 0.038978 * effectiveHeight ^ 2 - 0.0019348 * effectiveHeight ^ 3 + 0.000028856 * effectiveHeight ^ 4 + 0.0000086934 * effectiveHeight ^ 5 - 0.00000019397 * effectiveHeight ^ 6 - 0.000000041948 * effectiveHeight ^ 7 - 0.0000000010193 * effectiveHeight ^ 8
            ' Sideways wind factor at each power anchor, using the same 100..80 % spacing as car.
            hor0 = baseHor0 - 0.014502 * effectiveHeight - 0.0001202 * effectiveHeight ^ 2 - 0.00000081268 * effectiveHeight ^ 3 + 0.000000053928 * effectiveHeight ^ 4
            ' Each hor anchor equals its base constant at zero height and falls as height rises.
            ' Example at entry 35: hor0 is about 1.311 at effectiveHeight 10, against 1.468 at 0.
            hor1 = baseHor1 - 0.015277 * effectiveHeight - 0.00012293 * effectiveHeight ^ 2 - 0.0000016965 * effectiveHeight ^ 3 - 0.000000053613 * effectiveHeight ^ 4
            hor2 = baseHor2 - 0.015463 * effectiveHeight - 0.00015257 * effectiveHeight ^ 2 - 0.0000040147 * effectiveHeight ^ 3 - 0.000000070582 * effectiveHeight ^ 4
            hor3 = baseHor3 - 0.015806 * effectiveHeight - 0.00020334 * effectiveHeight ^ 2 - 0.0000064268 * effectiveHeight ^ 3 - 0.00000011926 * effectiveHeight ^ 4
            hor4 = baseHor4 - 0.016735 * effectiveHeight - 0.000157 * effectiveHeight ^ 2 + 0.0000039168 * effectiveHeight ^ 3 - 0.00000029384 * effectiveHeight ^ 4 - 0.000000051118 * effectiveHeight ^ 5 - 0.0000000013028 * effectiveHeight ^ 6
            ' Along-axis wind factor at each power anchor, using the same spacing.
            ver0 = baseVer0 - 0.012384 * effectiveHeight - 0.000095427 * effectiveHeight ^ 2 - 0.0000010215 * effectiveHeight ^ 3
            ' The ver anchors also fall with height. At entry 35, ver0 is about 0.975 at
            ' effectiveHeight 10, against 1.110 at 0.
            ver1 = baseVer1 - 0.012794 * effectiveHeight - 0.00011883 * effectiveHeight ^ 2 - 0.0000018058 * effectiveHeight ^ 3
            ver2 = baseVer2 - 0.013221 * effectiveHeight - 0.00015678 * effectiveHeight ^ 2 - 0.0000028006 * effectiveHeight ^ 3
            ver3 = baseVer3 - 0.01303 * effectiveHeight - 0.00015487 * effectiveHeight ^ 2 - 0.0000079648 * effectiveHeight ^ 3 - 0.00000021142 * effectiveHeight ^ 4
            ver4 = baseVer4 - 0.014365 * effectiveHeight - 0.00010979 * effectiveHeight ^ 2 + 0.000010454 * effectiveHeight ^ 3 - 0.00000033934 * effectiveHeight ^ 4 - 0.000000087084 * effectiveHeight ^ 5 - 0.0000000024056 * effectiveHeight ^ 6

            ' Change per 1 % of power within each 5 % band. Example: entry 35 at effectiveHeight = 0 gives
            ' carStep0 = (285.17 - 268.68) / 5 = 3.298.
            carStep0 = (car0 - car1) / 5
            ' At entry 35 and zero height the remaining steps are 3.27, 3.224 and 3.094 per
            ' percent. Each band has its own slope, so the mapping from distance to power is
            ' piecewise linear.
            carStep1 = (car1 - car2) / 5
            carStep2 = (car2 - car3) / 5
            carStep3 = (car3 - car4) / 5

            ' These are the same per-percent steps for the sideways factor. At entry 35 and zero
            ' height, horStep0 is (1.46783 - 1.22672) / 5 = 0.048222.
            horStep0 = (hor0 - hor1) / 5
            horStep1 = (hor1 - hor2) / 5
            horStep2 = (hor2 - hor3) / 5
            horStep3 = (hor3 - hor4) / 5

            ' verStep0 at entry 35 and zero height is (1.10951 - 0.93613) / 5 = 0.034676.
            verStep0 = (ver0 - ver1) / 5
            verStep1 = (ver1 - ver2) / 5
            verStep2 = (ver2 - ver3) / 5
            verStep3 = (ver3 - ver4) / 5

            ' Turns distance into power by linear interpolation between anchors. Above car0 it
            ' extrapolates past 100, and below car4 it extrapolates under 80 from the 80..85 band.
            ' Example: dist 275 gives (275 - 268.68) / 3.298 + 95 = 96.92.
            Select Case dist
                ' Case Is takes the first band that matches, so the bands are tested from the
                ' longest carry down. Example at entry 35, zero height, no drop: dist 290 is above
                ' car0 and gives (290 - 268.68) / 3.298 + 95 = 101.46.
                Case Is >= car1
                    power = (((dist - car1) / carStep0) + 95)
                ' dist 260 falls here: (260 - 252.33) / 3.27 + 90 = 92.35.
                Case Is >= car2
                    power = (((dist - car2) / carStep1) + 90)
                ' dist 240 falls here: (240 - 236.21) / 3.224 + 85 = 86.18.
                Case Is >= car3
                    power = (((dist - car3) / carStep2) + 85)
                ' This is the remaining case, so it acts as the fallback. Example: dist 230 gives
                ' (230 - 220.74) / 3.094 + 80 = 82.99. dist 0 also lands here and gives about
                ' 8.66.
                Case Is < car3
                    power = (((dist - car4) / carStep3) + 80)
            End Select
            ' Interpolates the along-axis factor at this power and holds it at ver0 above 100 %
            ' and at ver4 at or below 80 %.
            Select Case power
                ' Example: power 101.46 from the case above takes ver0, which is 1.10951 at zero
                ' height, rather than extrapolating.
                Case Is >= 100
                    verFactor = ver0
                ' Example: power 96.92 gives 1.92 * 0.034676 + 0.93613 = 1.0027.
                Case Is >= 95
                    verFactor = (((power - 95) * verStep0) + ver1)
                Case Is >= 90
                    verFactor = (((power - 90) * verStep1) + ver2)
                Case Is >= 85
                    verFactor = (((power - 85) * verStep2) + ver3)
                Case Is > 80
                    verFactor = ((power - 80) * verStep3) + ver4
                Case Is <= 80
                    verFactor = ver4
            End Select

            ' Distance effect of the along-axis wind at this power.
            verShift = verFactor * windV

            ' Converts that distance into power percent using the band picked from the wind-free
            ' power. A positive windV lowers the power and a negative one raises it. Example:
            ' verShift 6.6 with carStep0 3.298 gives power2 = power - 2.0.
            Select Case power
                ' The band comes from power, not power2, so a correction that crosses a band edge
                ' still uses the original step. Continuing the example: 3.47 / 3.298 = 1.05, so
                ' power2 = 95.87.
                Case Is >= 95
                    power2 = power - (verShift / carStep0)
                Case Is >= 90
                    power2 = power - (verShift / carStep1)
                Case Is >= 85
                    power2 = power - (verShift / carStep2)
                Case Is < 85
                    power2 = power - (verShift / carStep3)
            End Select

            ' The sideways factor is looked up at the wind-corrected power, with the same clamping
            ' at 100 % and 80 %.
            Select Case power2
                ' Continuing the example: power2 95.87 gives 0.87 * 0.048222 + 1.22672 = 1.2687.
                Case Is >= 100
                    horFactor = hor0
                Case Is >= 95
                    horFactor = (((power2 - 95) * horStep0) + hor1)
                Case Is >= 90
                    horFactor = (((power2 - 90) * horStep1) + hor2)
                Case Is >= 85
                    horFactor = (((power2 - 85) * horStep2) + hor3)
                Case Is > 80
                    horFactor = (((power2 - 80) * horStep3) + hor4)
                Case Is <= 80
                    horFactor = hor4
            End Select
            '-------------------------------------------------------------------------------------------------------------

            If ComboBox2.SelectedIndex <= 5 Then
                ' Indices 0..5 use the full sideways wind. Each index from 6 to 10 removes about
                ' another 0.512 %, and any index above 10 uses the index 10 factor. Slope is added
                ' here as well as in the final offset.
                wind2 = (horFactor * windH + slope)
            ElseIf ComboBox2.SelectedIndex = 6 Then
                ' Index 6 scales the wind term only, and the slope is still added unscaled.
                ' Example: 2.54 becomes 2.52.
                wind2 = (horFactor * windH * 0.994878706199461 + slope)
            ElseIf ComboBox2.SelectedIndex = 7 Then
                wind2 = (horFactor * windH * 0.989757412398922 + slope)
            ElseIf ComboBox2.SelectedIndex = 8 Then
                wind2 = (horFactor * windH * 0.984636118598383 + slope)
            ElseIf ComboBox2.SelectedIndex = 9 Then
                wind2 = (horFactor * windH * 0.979514824797844 + slope)
            ElseIf ComboBox2.SelectedIndex >= 10 Then
                ' Indices 10 and above share the smallest factor, 0.97439, so 2.54 becomes 2.47.
                wind2 = (horFactor * windH * 0.974393530997305 + slope)
            End If

            ' The angle, in degrees, that the sideways drift makes over the distance. A distance
            ' of 0 makes this ratio non-finite, but the results are only shown when the distance
            ' is nonzero. Example: drift 5 over 200 gives 1.43 degrees.
            wind3 = Atan(wind2 / (dist)) * (180 / PI)
            ' Turns the wind direction by the drift angle for the second pass. Example: dir 90
            ' with 1.43 gives 91.43.
            wind4 = dir + wind3

            ' Wind components recomputed along the turned direction. They replace windV and windH
            ' in the second pass.
            y0 = Math.Cos(wind4 / 180 * PI) * wind
            y1 = Math.Sin(wind4 / 180 * PI) * wind

            ' Second pass: the along-axis factor is read at power2, not at the wind-free power.
            Select Case power2
                ' Continuing: power2 95.87 gives verFactor2 = 0.87 * 0.034676 + 0.93613 = 0.9663.
                Case Is >= 100
                    verFactor2 = ver0
                Case Is >= 95
                    verFactor2 = (((power2 - 95) * verStep0) + ver1)
                Case Is >= 90
                    verFactor2 = (((power2 - 90) * verStep1) + ver2)
                Case Is >= 85
                    verFactor2 = (((power2 - 85) * verStep2) + ver3)
                Case Is > 80
                    verFactor2 = (((power2 - 80) * verStep3) + ver4)
                Case Is <= 80
                    verFactor2 = ver4
            End Select
            ' Continuing: 0.9663 * 3.446 ≈ 3.33.
            verShift2 = verFactor2 * y0

            ' The final power starts again from the wind-free power and its band, not from power2.
            ' So the first-pass correction only feeds the factor and direction lookups.
            Select Case power
                ' Continuing: 96.92 - 3.33 / 3.298 = 95.91, which is the power shown in Label7.
                Case Is >= 95
                    awind0 = power - (verShift2 / carStep0)
                Case Is >= 90
                    awind0 = power - (verShift2 / carStep1)
                Case Is >= 85
                    awind0 = power - (verShift2 / carStep2)
                Case Is < 85
                    awind0 = power - (verShift2 / carStep3)
            End Select

            ' Sideways factor at the final power, clamped the same way as before.
            Select Case awind0
                ' Continuing: 95.91 gives awind1 = 0.91 * 0.048222 + 1.22672 = 1.2706.
                Case Is >= 100
                    awind1 = hor0
                Case Is >= 95
                    awind1 = (((awind0 - 95) * horStep0) + hor1)
                Case Is >= 90
                    awind1 = (((awind0 - 90) * horStep1) + hor2)
                Case Is >= 85
                    awind1 = (((awind0 - 85) * horStep2) + hor3)
                Case Is > 80
                    awind1 = (((awind0 - 80) * horStep3) + hor4)
                Case Is <= 80
                    awind1 = hor4
            End Select

            ' Final sideways offset, using the same per-index reduction as the first pass plus
            ' slope.
            If ComboBox2.SelectedIndex <= 5 Then
                ' Continuing: 1.2706 * 2.032 ≈ 2.58 with slope 0, shown as 2.58y and 1.72 bx.
                awind2 = (awind1 * y1 + slope)
            ElseIf ComboBox2.SelectedIndex = 6 Then
                awind2 = (awind1 * y1 * 0.994878706199461 + slope)
            ElseIf ComboBox2.SelectedIndex = 7 Then
                awind2 = (awind1 * y1 * 0.989757412398922 + slope)
            ElseIf ComboBox2.SelectedIndex = 8 Then
                awind2 = (awind1 * y1 * 0.984636118598383 + slope)
            ElseIf ComboBox2.SelectedIndex = 9 Then
                awind2 = (awind1 * y1 * 0.979514824797844 + slope)
            ElseIf ComboBox2.SelectedIndex >= 10 Then
                ' Indices above 10 share the index 10 factor, as in the first pass.
                awind2 = (awind1 * y1 * 0.974393530997305 + slope)
            End If

            ' The bx figure is the offset divided by 1.5. Example: an offset of 3 shows as 2 bx.
            x0 = awind2 / 1.5
            ' With zero wind or zero distance, the labels, gap and dot keep their previous values.
            If wind <> 0 And dist <> 0 Then
                '在文本框中显示dot
                Label18.Text = Math.Round((x0), 2)
                Label18.Text = Label18.Text & " bx"
                ' Math.Round here rounds exact midpoints to the even digit rather than always up.
                Label11.Text = Math.Round(awind2, 2)
                Label11.Text = Label11.Text & "y"

                ' Form4 receives the offset already rounded to two decimals.
                Form4.gap = Math.Round(awind2, 2)

                'dot--------------------------------------------------------------------------
                'dot显示设定
                Label7.Text = Math.Round(awind0, 2)
                Label7.Text = Label7.Text & "%"

                ' Maps power percent onto 0..360 (multiply by 3.6), so 50 % gives 180. Values at
                ' or above 100 give 360, and values at or below 0 give 0.
                Select Case awind0
                    Case Is >= 100
                        Form2.dot = 360
                    Case Is <= 0
                        Form2.dot = 0
                    Case Else
                        ' Example: 95.91 % gives a dot of 345.3, and 25 % gives 90.
                        Form2.dot = awind0 / 0.2777777777777778
                End Select
                ' Both windows are repainted so they draw the new dot and gap.
                Form2.PictureBox1.Refresh()
                ' Both forms are refreshed only when this block has just written new values.
                ' Refresh repaints at once, so the new dot and gap are drawn before the handler
                ' goes on.
                Form4.PictureBox1.Refresh()
            End If


        End If
        '-------------------------------------------------------------------------------------------------------------
        If RadioButton5.Checked = True Then
            ' This club has no loft entry, drop table or slope term in the first-pass drift. Each
            ' club block is its own If, so if more than one button were checked, the later block's
            ' outputs would be the ones left.
            effectiveHeight = heightDiff
            ' Carry anchors at 100, 95, 90, 85 and 80 % are fitted directly in effectiveHeight. The height
            ' difference is unscaled.
            car0 = 247.86 - 0.71408 * effectiveHeight - 0.0079515 * effectiveHeight ^ 2 - 0.00013481 * effectiveHeight ^ 3 - 0.0000020375 * effectiveHeight ^ 4
            ' At zero height this club's carry anchors are 247.86, 233.16, 218.72, 204.65 and
            ' 190.97. The steps below are therefore 2.94, 2.888, 2.814 and 2.736 per percent.
            car1 = 233.16 - 0.84495 * effectiveHeight - 0.010776 * effectiveHeight ^ 2 - 0.0002283 * effectiveHeight ^ 3 - 0.0000042739 * effectiveHeight ^ 4
            car2 = 218.72 - 0.98339 * effectiveHeight - 0.014452 * effectiveHeight ^ 2 - 0.0003848 * effectiveHeight ^ 3 - 0.0000081836 * effectiveHeight ^ 4
            car3 = 204.65 - 1.1235 * effectiveHeight - 0.018937 * effectiveHeight ^ 2 - 0.00065404 * effectiveHeight ^ 3 - 0.000016008 * effectiveHeight ^ 4
            car4 = 190.97 - 1.2896 * effectiveHeight - 0.020888 * effectiveHeight ^ 2 - 0.00066856 * effectiveHeight ^ 3 - 0.00004649 * effectiveHeight ^ 4 - 0.0000013196 * effectiveHeight ^ 5
            ' The hor and ver anchors are fitted directly too. At zero height hor0 is 1.4615 and
            ' ver0 is 1.112, falling to 0.78029 and 0.61477 at 80 %.
            hor0 = 1.4615 - 0.014292 * effectiveHeight - 0.00012865 * effectiveHeight ^ 2 - 0.0000014907 * effectiveHeight ^ 3 + 0.00000010187 * effectiveHeight ^ 4
            hor1 = 1.2443 - 0.014638 * effectiveHeight - 0.00014593 * effectiveHeight ^ 2 - 0.000002599 * effectiveHeight ^ 3 + 0.000000070566 * effectiveHeight ^ 4
            hor2 = 1.0613 - 0.015404 * effectiveHeight - 0.00016689 * effectiveHeight ^ 2 - 0.0000017868 * effectiveHeight ^ 3 + 0.000000072275 * effectiveHeight ^ 4
            hor3 = 0.90724 - 0.015364 * effectiveHeight - 0.0001313 * effectiveHeight ^ 2 - 0.0000050601 * effectiveHeight ^ 3 - 0.00000016447 * effectiveHeight ^ 4
            hor4 = 0.78029 - 0.015806 * effectiveHeight - 0.00019515 * effectiveHeight ^ 2 - 0.0000047984 * effectiveHeight ^ 3 - 0.000000046097 * effectiveHeight ^ 4
            ver0 = 1.112 - 0.012296 * effectiveHeight - 0.000061642 * effectiveHeight ^ 2 - 0.0000012794 * effectiveHeight ^ 3 - 0.000000057478 * effectiveHeight ^ 4
            ver1 = 0.95429 - 0.012795 * effectiveHeight - 0.00010895 * effectiveHeight ^ 2 - 0.000001009 * effectiveHeight ^ 3 + 0.000000029592 * effectiveHeight ^ 4
            ver2 = 0.81988 - 0.012898 * effectiveHeight - 0.00013203 * effectiveHeight ^ 2 - 0.0000024786 * effectiveHeight ^ 3 + 0.000000016503 * effectiveHeight ^ 4
            ver3 = 0.70778 - 0.012965 * effectiveHeight - 0.00012494 * effectiveHeight ^ 2 - 0.0000048245 * effectiveHeight ^ 3 - 0.00000012406 * effectiveHeight ^ 4
            ver4 = 0.61477 - 0.013045 * effectiveHeight - 0.0001471 * effectiveHeight ^ 2 - 0.0000072927 * effectiveHeight ^ 3 - 0.00000021341 * effectiveHeight ^ 4


            ' These are the same per-percent steps over 5 % bands as in the first block, so the
            ' interpolation cases below share its boundaries.
            carStep0 = (car0 - car1) / 5
            carStep1 = (car1 - car2) / 5
            carStep2 = (car2 - car3) / 5
            carStep3 = (car3 - car4) / 5

            horStep0 = (hor0 - hor1) / 5
            horStep1 = (hor1 - hor2) / 5
            horStep2 = (hor2 - hor3) / 5
            horStep3 = (hor3 - hor4) / 5

            verStep0 = (ver0 - ver1) / 5
            verStep1 = (ver1 - ver2) / 5
            verStep2 = (ver2 - ver3) / 5
            verStep3 = (ver3 - ver4) / 5


            ' The power bands and extrapolation are the same as in the first club block.
            Select Case dist
                ' Example at zero height: dist 240 is above car1 and gives (240 - 233.16) / 2.94 +
                ' 95 = 97.33.
                Case Is >= car1
                    power = (((dist - car1) / carStep0) + 95)
                Case Is >= car2
                    power = (((dist - car2) / carStep1) + 90)
                Case Is >= car3
                    power = (((dist - car3) / carStep2) + 85)
                Case Is < car3
                    power = (((dist - car4) / carStep3) + 80)
            End Select
            Select Case power
                Case Is >= 100
                    verFactor = ver0
                Case Is >= 95
                    ' Example: 97.33 gives 2.33 * 0.031542 + 0.95429 = 1.0278, with verStep0 =
                    ' (1.112 - 0.95429) / 5.
                    verFactor = (((power - 95) * verStep0) + ver1)
                Case Is >= 90
                    verFactor = (((power - 90) * verStep1) + ver2)
                Case Is >= 85
                    verFactor = (((power - 85) * verStep2) + ver3)
                Case Is > 80
                    verFactor = ((power - 80) * verStep3) + ver4
                Case Is <= 80
                    verFactor = ver4
            End Select


            ' If windV is 0, as for dir 90 or 270, verShift is 0 and power2 equals power.
            verShift = verFactor * windV

            Select Case power
                Case Is >= 95
                    ' As in the first block, the step comes from the band of power.
                    power2 = power - (verShift / carStep0)
                Case Is >= 90
                    power2 = power - (verShift / carStep1)
                Case Is >= 85
                    power2 = power - (verShift / carStep2)
                Case Is < 85
                    power2 = power - (verShift / carStep3)
            End Select

            Select Case power2
                Case Is >= 100
                    horFactor = hor0
                Case Is >= 95
                    horFactor = (((power2 - 95) * horStep0) + hor1)
                Case Is >= 90
                    horFactor = (((power2 - 90) * horStep1) + hor2)
                Case Is >= 85
                    horFactor = (((power2 - 85) * horStep2) + hor3)
                Case Is > 80
                    horFactor = (((power2 - 80) * horStep3) + hor4)
                Case Is <= 80
                    horFactor = hor4
            End Select

            ' Slope is left out here and only added to the final offset.
            wind2 = horFactor * windH
            ' With no slope in wind2, the turned direction here depends on the wind alone. A slope
            ' changes only awind2, not y0 or y1.
            wind3 = Atan(wind2 / (dist)) * (180 / PI)
            wind4 = dir + wind3
            y0 = Math.Cos(wind4 / 180 * PI) * wind
            y1 = Math.Sin(wind4 / 180 * PI) * wind

            Select Case power2
                Case Is >= 100
                    verFactor2 = ver0
                Case Is >= 95
                    verFactor2 = (((power2 - 95) * verStep0) + ver1)
                Case Is >= 90
                    verFactor2 = (((power2 - 90) * verStep1) + ver2)
                Case Is >= 85
                    verFactor2 = (((power2 - 85) * verStep2) + ver3)
                Case Is > 80
                    verFactor2 = (((power2 - 80) * verStep3) + ver4)
                Case Is <= 80
                    verFactor2 = ver4
            End Select

            ' verShift2 uses the recomputed y0. When dir is near 0 or 180, a larger drift angle
            ' makes the along-axis effect smaller.
            verShift2 = verFactor2 * y0

            Select Case power
                Case Is >= 95
                    awind0 = power - (verShift2 / carStep0)
                Case Is >= 90
                    awind0 = power - (verShift2 / carStep1)
                Case Is >= 85
                    awind0 = power - (verShift2 / carStep2)
                Case Is < 85
                    awind0 = power - (verShift2 / carStep3)
            End Select

            Select Case awind0
                Case Is >= 100
                    awind1 = hor0
                Case Is >= 95
                    awind1 = (((awind0 - 95) * horStep0) + hor1)
                Case Is >= 90
                    awind1 = (((awind0 - 90) * horStep1) + hor2)
                Case Is >= 85
                    awind1 = (((awind0 - 85) * horStep2) + hor3)
                Case Is > 80
                    awind1 = (((awind0 - 80) * horStep3) + hor4)
                Case Is <= 80
                    awind1 = hor4
            End Select

            ' Slope is added once, with no index-based reduction of the wind term.
            awind2 = awind1 * y1 + slope
            ' Example: an offset of 2.25 gives 1.5 bx.
            x0 = awind2 / 1.5
            If wind <> 0 And dist <> 0 Then
                '距离显示-------------------------------------------------------------------------------------------------------------
                Label18.Text = Math.Round((x0), 2)
                Label18.Text = Label18.Text & " bx"
                Label11.Text = Math.Round(awind2, 2)
                Label11.Text = Label11.Text & "y"

                '感应器-------------------------------------------------------------------------------------------------------------
                Form4.gap = Math.Round(awind2, 2)

                'dot--------------------------------------------------------------------------
                'dot显示设定
                Label7.Text = Math.Round(awind0, 2)
                Label7.Text = Label7.Text & "%"

                Select Case awind0
                    Case Is >= 100
                        Form2.dot = 360
                    Case Is <= 0
                        Form2.dot = 0
                    Case Else
                        Form2.dot = awind0 / 0.2777777777777778
                End Select
                Form2.PictureBox1.Refresh()
                Form4.PictureBox1.Refresh()
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------
        If RadioButton6.Checked = True Then
            ' Same scheme as the block above, with its own fitted anchors and no drop table.
            effectiveHeight = heightDiff
            ' At zero height this club's carry anchors are 229.93, 216.52, 203.39, 190.63 and
            ' 178.29, giving steps of 2.682, 2.626, 2.552 and 2.468.
            car0 = 229.93 - 0.67887 * effectiveHeight - 0.0072656 * effectiveHeight ^ 2 - 0.0001149 * effectiveHeight ^ 3 - 0.0000016504 * effectiveHeight ^ 4
            car1 = 216.52 - 0.78805 * effectiveHeight - 0.009539 * effectiveHeight ^ 2 - 0.00018235 * effectiveHeight ^ 3 - 0.0000030728 * effectiveHeight ^ 4
            car2 = 203.39 - 0.90096 * effectiveHeight - 0.01229 * effectiveHeight ^ 2 - 0.00028879 * effectiveHeight ^ 3 - 0.0000056569 * effectiveHeight ^ 4
            car3 = 190.63 - 1.015 * effectiveHeight - 0.015614 * effectiveHeight ^ 2 - 0.00045746 * effectiveHeight ^ 3 - 0.000010244 * effectiveHeight ^ 4
            car4 = 178.29 - 1.126 * effectiveHeight - 0.019487 * effectiveHeight ^ 2 - 0.00072961 * effectiveHeight ^ 3 - 0.000018604 * effectiveHeight ^ 4
            ' At zero height its sideways anchors run from 1.5209 at 100 % to 0.85082 at 80 %, and
            ' its along-axis anchors from 1.1788 to 0.67843.
            hor0 = 1.5209 - 0.014448 * effectiveHeight - 0.00010058 * effectiveHeight ^ 2 - 0.0000027739 * effectiveHeight ^ 3 + 0.000000010812 * effectiveHeight ^ 4
            hor1 = 1.3102 - 0.014952 * effectiveHeight - 0.00012121 * effectiveHeight ^ 2 - 0.0000023691 * effectiveHeight ^ 3 + 0.000000027316 * effectiveHeight ^ 4
            hor2 = 1.1291 - 0.015899 * effectiveHeight - 0.00014749 * effectiveHeight ^ 2 - 0.00000038234 * effectiveHeight ^ 3 + 0.000000085933 * effectiveHeight ^ 4
            hor3 = 0.97827 - 0.015565 * effectiveHeight - 0.00016495 * effectiveHeight ^ 2 - 0.0000031471 * effectiveHeight ^ 3 + 0.000000039837 * effectiveHeight ^ 4
            hor4 = 0.85082 - 0.015597 * effectiveHeight - 0.00016076 * effectiveHeight ^ 2 - 0.0000051451 * effectiveHeight ^ 3 - 0.000000097885 * effectiveHeight ^ 4
            ver0 = 1.1788 - 0.012931 * effectiveHeight - 0.000068045 * effectiveHeight ^ 2 - 0.00000068571 * effectiveHeight ^ 3 - 0.000000036423 * effectiveHeight ^ 4
            ver1 = 1.0208 - 0.013029 * effectiveHeight - 0.000077584 * effectiveHeight ^ 2 - 0.0000017954 * effectiveHeight ^ 3 - 0.000000057479 * effectiveHeight ^ 4
            ver2 = 0.88742 - 0.013235 * effectiveHeight - 0.00009708 * effectiveHeight ^ 2 - 0.0000026389 * effectiveHeight ^ 3 - 0.000000074551 * effectiveHeight ^ 4
            ver3 = 0.77317 - 0.013468 * effectiveHeight - 0.00010143 * effectiveHeight ^ 2 - 0.0000031942 * effectiveHeight ^ 3 - 0.00000011211 * effectiveHeight ^ 4
            ver4 = 0.67843 - 0.013347 * effectiveHeight - 0.0001227 * effectiveHeight ^ 2 - 0.0000054693 * effectiveHeight ^ 3 - 0.00000016105 * effectiveHeight ^ 4

            carStep0 = (car0 - car1) / 5
            carStep1 = (car1 - car2) / 5
            carStep2 = (car2 - car3) / 5
            carStep3 = (car3 - car4) / 5

            horStep0 = (hor0 - hor1) / 5
            horStep1 = (hor1 - hor2) / 5
            horStep2 = (hor2 - hor3) / 5
            horStep3 = (hor3 - hor4) / 5


            verStep0 = (ver0 - ver1) / 5
            verStep1 = (ver1 - ver2) / 5
            verStep2 = (ver2 - ver3) / 5
            verStep3 = (ver3 - ver4) / 5

            ' Example at zero height: dist 200 is below car2 but above car3, giving (200 - 190.63)
            ' / 2.552 + 85 = 88.67.
            Select Case dist
                Case Is >= car1
                    power = (((dist - car1) / carStep0) + 95)
                Case Is >= car2
                    power = (((dist - car2) / carStep1) + 90)
                Case Is >= car3
                    power = (((dist - car3) / carStep2) + 85)
                Case Is < car3
                    power = (((dist - car4) / carStep3) + 80)
            End Select
            Select Case power
                Case Is >= 100
                    verFactor = ver0
                Case Is >= 95
                    verFactor = (((power - 95) * verStep0) + ver1)
                Case Is >= 90
                    verFactor = (((power - 90) * verStep1) + ver2)
                Case Is >= 85
                    verFactor = (((power - 85) * verStep2) + ver3)
                Case Is > 80
                    verFactor = ((power - 80) * verStep3) + ver4
                Case Is <= 80
                    verFactor = ver4
            End Select


            verShift = verFactor * windV

            ' In the 88.67 example the correction divides by carStep2, which is 2.552.
            Select Case power
                Case Is >= 95
                    power2 = power - (verShift / carStep0)
                Case Is >= 90
                    power2 = power - (verShift / carStep1)
                Case Is >= 85
                    power2 = power - (verShift / carStep2)
                Case Is < 85
                    power2 = power - (verShift / carStep3)
            End Select

            Select Case power2
                Case Is >= 100
                    horFactor = hor0
                Case Is >= 95
                    horFactor = (((power2 - 95) * horStep0) + hor1)
                Case Is >= 90
                    horFactor = (((power2 - 90) * horStep1) + hor2)
                Case Is >= 85
                    horFactor = (((power2 - 85) * horStep2) + hor3)
                Case Is > 80
                    horFactor = (((power2 - 80) * horStep3) + hor4)
                Case Is <= 80
                    horFactor = hor4
            End Select

            ' Slope only enters the final offset, as in the block above.
            wind2 = horFactor * windH
            wind3 = Atan(wind2 / (dist)) * (180 / PI)
            wind4 = dir + wind3
            y0 = Math.Cos(wind4 / 180 * PI) * wind
            y1 = Math.Sin(wind4 / 180 * PI) * wind

            Select Case power2
                Case Is >= 100
                    verFactor2 = ver0
                Case Is >= 95
                    verFactor2 = (((power2 - 95) * verStep0) + ver1)
                Case Is >= 90
                    verFactor2 = (((power2 - 90) * verStep1) + ver2)
                Case Is >= 85
                    verFactor2 = (((power2 - 85) * verStep2) + ver3)
                Case Is > 80
                    verFactor2 = (((power2 - 80) * verStep3) + ver4)
                Case Is <= 80
                    verFactor2 = ver4
            End Select

            verShift2 = verFactor2 * y0

            Select Case power
                Case Is >= 95
                    awind0 = power - (verShift2 / carStep0)
                Case Is >= 90
                    awind0 = power - (verShift2 / carStep1)
                Case Is >= 85
                    awind0 = power - (verShift2 / carStep2)
                Case Is < 85
                    awind0 = power - (verShift2 / carStep3)
            End Select

            Select Case awind0
                Case Is >= 100
                    awind1 = hor0
                Case Is >= 95
                    awind1 = (((awind0 - 95) * horStep0) + hor1)
                Case Is >= 90
                    awind1 = (((awind0 - 90) * horStep1) + hor2)
                Case Is >= 85
                    awind1 = (((awind0 - 85) * horStep2) + hor3)
                Case Is > 80
                    awind1 = (((awind0 - 80) * horStep3) + hor4)
                Case Is <= 80
                    awind1 = hor4
            End Select

            ' As in the other fitted clubs, slope is added once to the final offset, after both
            ' wind passes.
            awind2 = awind1 * y1 + slope
            x0 = awind2 / 1.5
            If wind <> 0 And dist <> 0 Then
                '距离显示-------------------------------------------------------------------------------------------------------------
                Label18.Text = Math.Round((x0), 2)
                Label18.Text = Label18.Text & " bx"
                Label11.Text = Math.Round(awind2, 2)
                Label11.Text = Label11.Text & "y"

                '感应器-------------------------------------------------------------------------------------------------------------
                Form4.gap = Math.Round(awind2, 2)
                'dot--------------------------------------------------------------------------
                'dot显示设定
                Label7.Text = Math.Round(awind0, 2)
                Label7.Text = Label7.Text & "%"

                Select Case awind0
                    Case Is >= 100
                        Form2.dot = 360
                    Case Is <= 0
                        Form2.dot = 0
                    Case Else
                        Form2.dot = awind0 / 0.2777777777777778
                End Select
                Form2.PictureBox1.Refresh()
                Form4.PictureBox1.Refresh()
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------
        If RadioButton7.Checked = True Then
            ' This club has only three anchors: hor, ver and car at 100, 90 and 80 %. The
            ' odd-numbered anchors are never set here.
            effectiveHeight = heightDiff

            ' hor0, hor2 and hor4 sit at 100, 90 and 80 %. At zero height they are 1.661, 1.2289
            ' and 0.91762.
            hor0 = 1.661 - 0.015287 * effectiveHeight - 0.000080128 * effectiveHeight ^ 2 + 0.00000084985 * effectiveHeight ^ 3
            hor2 = 1.2289 - 0.015875 * effectiveHeight - 0.00014569 * effectiveHeight ^ 2 - 0.0000013962 * effectiveHeight ^ 3
            hor4 = 0.91762 - 0.017633 * effectiveHeight - 0.00015106 * effectiveHeight ^ 2 + 0.000003025 * effectiveHeight ^ 3

            ' At zero height ver0, ver2 and ver4 are 1.2864, 0.96745 and 0.73846.
            ver0 = 1.2864 - 0.012469 * effectiveHeight - 0.000079764 * effectiveHeight ^ 2 - 0.0000018515 * effectiveHeight ^ 3
            ver2 = 0.96745 - 0.013561 * effectiveHeight - 0.000099432 * effectiveHeight ^ 2 - 0.0000011837 * effectiveHeight ^ 3
            ver4 = 0.73846 - 0.013506 * effectiveHeight - 0.00015016 * effectiveHeight ^ 2 - 0.000002762 * effectiveHeight ^ 3

            ' At zero height the three carry anchors are 198.05, 173.75 and 150.75, about 23 to 24
            ' apart.
            car0 = 198.05 - 0.5799 * effectiveHeight - 0.006128 * effectiveHeight ^ 2 - 0.000074755 * effectiveHeight ^ 3
            car2 = 173.75 - 0.77434 * effectiveHeight - 0.011065 * effectiveHeight ^ 2 - 0.00018144 * effectiveHeight ^ 3
            car4 = 150.75 - 0.9905 * effectiveHeight - 0.017546 * effectiveHeight ^ 2 - 0.00030369 * effectiveHeight ^ 3

            ' The steps are per 1 % across 10 % bands, because anchor 0 is 100 % and anchor 2 is
            ' 90 %.
            carStep0 = (car0 - car2) / 10
            carStep1 = (car2 - car4) / 10

            ' Only the first two steps of each kind are set here, and the lookups below read no
            ' others.
            horStep0 = (hor0 - hor2) / 10
            horStep1 = (hor2 - hor4) / 10

            verStep0 = (ver0 - ver2) / 10
            verStep1 = (ver2 - ver4) / 10


            ' Two bands: at or above car2 it interpolates from 90 %, otherwise from 80 %. Below
            ' car4 it extrapolates under 80.
            Select Case dist
                ' Example at zero height: dist 180 gives (180 - 173.75) / 2.43 + 90 = 92.57.
                ' Distances above car0 also take this case and extrapolate past 100.
                Case Is >= car2
                    power = (((dist - car2) / carStep0) + 90)
                Case Is < car2
                    ' Example: dist 160 gives (160 - 150.75) / 2.3 + 80 = 84.02.
                    power = (((dist - car4) / carStep1) + 80)
            End Select
            ' Clamped to ver0 at or above 100 % and to ver4 at or below 80 %, with 90 % as the
            ' middle anchor.
            Select Case power
                Case Is >= 100
                    verFactor = ver0
                Case Is >= 90
                    ' Example: 92.57 gives 2.57 * 0.031895 + 0.96745 = 1.0494, with verStep0 =
                    ' (1.2864 - 0.96745) / 10.
                    verFactor = (((power - 90) * verStep0) + ver2)
                Case Is > 80
                    verFactor = ((power - 80) * verStep1) + ver4
                Case Is <= 80
                    verFactor = ver4
            End Select


            verShift = verFactor * windV

            ' The band split is at 90 %, matching the two step values.
            Select Case power
                Case Is >= 90
                    ' power2 uses carStep0 for powers of 90 % and up, and carStep1 below that.
                    power2 = power - (verShift / carStep0)
                Case Is < 90
                    power2 = power - (verShift / carStep1)
            End Select

            Select Case power2
                Case Is >= 100
                    horFactor = hor0
                Case Is >= 90
                    horFactor = (((power2 - 90) * horStep0) + hor2)
                Case Is > 80
                    horFactor = (((power2 - 80) * horStep1) + hor4)
                Case Is <= 80
                    horFactor = hor4
            End Select

            ' This club's first pass has no slope and no index-based factor.
            wind2 = horFactor * windH
            wind3 = Atan(wind2 / (dist)) * (180 / PI)
            wind4 = dir + wind3
            y0 = Math.Cos(wind4 / 180 * PI) * wind
            y1 = Math.Sin(wind4 / 180 * PI) * wind

            Select Case power2
                Case Is >= 100
                    verFactor2 = ver0
                Case Is >= 90
                    verFactor2 = (((power2 - 90) * verStep0) + ver2)
                Case Is > 80
                    verFactor2 = (((power2 - 80) * verStep1) + ver4)
                Case Is <= 80
                    verFactor2 = ver4
            End Select

            verShift2 = verFactor2 * y0
            Select Case power
                Case Is >= 90
                    awind0 = power - (verShift2 / carStep0)
                Case Is < 90
                    awind0 = power - (verShift2 / carStep1)
            End Select

            Select Case awind0
                Case Is >= 100
                    awind1 = hor0
                Case Is >= 90
                    awind1 = (((awind0 - 90) * horStep0) + hor2)
                Case Is > 80
                    awind1 = (((awind0 - 80) * horStep1) + hor4)
                Case Is <= 80
                    awind1 = hor4
            End Select

            ' The final offset is the sideways factor times the turned sideways wind, plus slope.
            ' Example: factor 1.3 with y1 2.0 and slope 0.5 gives 3.1, or 2.07 bx.
            awind2 = awind1 * y1 + slope

            x0 = awind2 / 1.5
            If wind <> 0 And dist <> 0 Then
                '距离显示-------------------------------------------------------------------------------------------------------------
                Label18.Text = Math.Round((x0), 2)
                Label18.Text = Label18.Text & " bx"
                Label11.Text = Math.Round(awind2, 2)
                Label11.Text = Label11.Text & "y"

                '感应器-------------------------------------------------------------------------------------------------------------
                Form4.gap = Math.Round(awind2, 2)
                'dot--------------------------------------------------------------------------
                'dot显示设定
                Label7.Text = Math.Round(awind0, 2)
                Label7.Text = Label7.Text & "%"

                Select Case awind0
                    Case Is >= 100
                        Form2.dot = 360
                    Case Is <= 0
                        Form2.dot = 0
                    Case Else
                        Form2.dot = awind0 / 0.2777777777777778
                End Select
                Form2.PictureBox1.Refresh()

                Form4.PictureBox1.Refresh()
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------
        If RadioButton4.Checked = True Then
            ' This club uses the drop table, but not the loft scaling or the index-based sideways
            ' reduction.
            effectiveHeight = heightDiff
            ' Fall terms at 100..80 %. At effectiveHeight = 0 fall0 is 0.72668.
            fall0 = 0.72668 + 0.0004808 * effectiveHeight + 0.000017655 * effectiveHeight ^ 2 + 0.000001011 * effectiveHeight ^ 3 + 0.00000011197 * effectiveHeight ^ 4 + 0.0000000037335 * effectiveHeight ^ 5
            ' At zero height the fall anchors here sit slightly below the first club's, from
            ' 0.72668 at 100 % to 0.70619 at 80 %.
            fall1 = 0.72455 + 0.0005886 * effectiveHeight + 0.000065109 * effectiveHeight ^ 2 + 0.0000071969 * effectiveHeight ^ 3 + 0.00000020554 * effectiveHeight ^ 4
            fall2 = 0.72173 + 0.0013666 * effectiveHeight + 0.000050946 * effectiveHeight ^ 2 + 0.000010096 * effectiveHeight ^ 3 + 0.0000010904 * effectiveHeight ^ 4 + 0.000000032107 * effectiveHeight ^ 5
            fall3 = 0.716 + 0.0013215 * effectiveHeight + 0.00012519 * effectiveHeight ^ 2 + 0.000033345 * effectiveHeight ^ 3 + 0.0000027452 * effectiveHeight ^ 4 + 0.000000067608 * effectiveHeight ^ 5
            fall4 = 0.70619 + 0.0039835 * effectiveHeight + 0.00050564 * effectiveHeight ^ 2 + 0.000027296 * effectiveHeight ^ 3 + 0.00000044389 * effectiveHeight ^ 4

            ' The same multiplier table as the first club: 0, 5, 10 or 15 by ComboBox1 index, plus
            ' 2 when CheckBox2 is checked.
            If ComboBox1.SelectedIndex = 0 And CheckBox2.Checked = False Then
                ' This is the same multiplier selection as the first club, so an index outside
                ' 0..3 leaves every drop at 0.
                drop0 = 0
                drop1 = 0
                drop2 = 0
                drop3 = 0
                drop4 = 0
            ElseIf ComboBox1.SelectedIndex = 0 And CheckBox2.Checked = True Then
                drop0 = fall0 * 2
                drop1 = fall1 * 2
                drop2 = fall2 * 2
                drop3 = fall3 * 2
                drop4 = fall4 * 2
            ElseIf ComboBox1.SelectedIndex = 1 And CheckBox2.Checked = False Then
                drop0 = fall0 * 5
                drop1 = fall1 * 5
                drop2 = fall2 * 5
                drop3 = fall3 * 5
                drop4 = fall4 * 5
            ElseIf ComboBox1.SelectedIndex = 1 And CheckBox2.Checked = True Then
                drop0 = fall0 * 7
                drop1 = fall1 * 7
                drop2 = fall2 * 7
                drop3 = fall3 * 7
                drop4 = fall4 * 7
            ElseIf ComboBox1.SelectedIndex = 2 And CheckBox2.Checked = False Then
                ' Example: index 2 unchecked at zero height gives drop0 7.27 and drop4 7.06.
                drop0 = fall0 * 10
                drop1 = fall1 * 10
                drop2 = fall2 * 10
                drop3 = fall3 * 10
                drop4 = fall4 * 10
            ElseIf ComboBox1.SelectedIndex = 2 And CheckBox2.Checked = True Then
                drop0 = fall0 * 12
                drop1 = fall1 * 12
                drop2 = fall2 * 12
                drop3 = fall3 * 12
                drop4 = fall4 * 12
            ElseIf ComboBox1.SelectedIndex = 3 And CheckBox2.Checked = False Then
                drop0 = fall0 * 15
                drop1 = fall1 * 15
                drop2 = fall2 * 15
                drop3 = fall3 * 15
                drop4 = fall4 * 15
            ElseIf ComboBox1.SelectedIndex = 3 And CheckBox2.Checked = True Then
                drop0 = fall0 * 17
                drop1 = fall1 * 17
                drop2 = fall2 * 17
                drop3 = fall3 * 17
                drop4 = fall4 * 17
            End If
            ' Each carry anchor subtracts the drop for its own power.
            car0 = 218.08 - drop0 - 0.82139 * effectiveHeight - 0.01147 * effectiveHeight ^ 2 - 0.00026554 * effectiveHeight ^ 3 - 0.0000047394 * effectiveHeight ^ 4
            ' Example at zero height with index 2 unchecked: car0 = 218.08 - 7.27 = 210.81, and
            ' car1 = 201.77 - 7.25 = 194.52.
            car1 = 201.77 - drop1 - 1.022 * effectiveHeight - 0.015917 * effectiveHeight ^ 2 - 0.00043883 * effectiveHeight ^ 3 - 0.000019914 * effectiveHeight ^ 4 - 0.00000044422 * effectiveHeight ^ 5
            car2 = 185.79 - drop2 - 1.2623 * effectiveHeight - 0.026925 * effectiveHeight ^ 2 - 0.00054655 * effectiveHeight ^ 3 + 0.0000053013 * effectiveHeight ^ 4 - 0.0000015937 * effectiveHeight ^ 5 - 0.00000019034 * effectiveHeight ^ 6 - 0.0000000046195 * effectiveHeight ^ 7
            car3 = 170.3 - drop3 - 1.5064 * effectiveHeight - 0.042076 * effectiveHeight ^ 2 - 0.0015576 * effectiveHeight ^ 3 + 0.000057262 * effectiveHeight ^ 4 + 0.0000046843 * effectiveHeight ^ 5 - 0.00000061543 * effectiveHeight ^ 6 - 0.000000054051 * effectiveHeight ^ 7 - 0.0000000011081 * effectiveHeight ^ 8
            car4 = 155.49 - drop4 - 1.7597 * effectiveHeight - 0.059236 * effectiveHeight ^ 2 - 0.0038454 * effectiveHeight ^ 3 + 0.000071238 * effectiveHeight ^ 4 + 0.000033116 * effectiveHeight ^ 5 - 0.0000002684 * effectiveHeight ^ 6 - 0.00000027793 * effectiveHeight ^ 7 - 0.000000015346 * effectiveHeight ^ 8 - 0.00000000025518 * effectiveHeight ^ 9
            ' The sideways and along-axis anchors are fitted with up to eight height terms. At
            ' zero height they reduce to their constants: 1.3386 down to 0.60407, and 1.0375 down
            ' to 0.49326.
            hor0 = 1.3386 - 0.016286 * effectiveHeight - 0.000050325 * effectiveHeight ^ 2 - 0.00000027409 * effectiveHeight ^ 3 - 0.0000007755 * effectiveHeight ^ 4 - 0.000000024469 * effectiveHeight ^ 5 + 0.0000000018019 * effectiveHeight ^ 6 + 0.000000000068808 * effectiveHeight ^ 7
            hor1 = 1.0975 - 0.017038 * effectiveHeight - 0.000037918 * effectiveHeight ^ 2 - 0.0000016597 * effectiveHeight ^ 3 - 0.0000013196 * effectiveHeight ^ 4 - 0.000000039903 * effectiveHeight ^ 5 + 0.0000000028252 * effectiveHeight ^ 6 + 0.00000000010723 * effectiveHeight ^ 7
            hor2 = 0.90137 - 0.017357 * effectiveHeight - 0.0002059 * effectiveHeight ^ 2 - 0.000011738 * effectiveHeight ^ 3 - 0.00000034999 * effectiveHeight ^ 4
            hor3 = 0.73744 - 0.018297 * effectiveHeight - 0.00017565 * effectiveHeight ^ 2 - 0.000010958 * effectiveHeight ^ 3 - 0.0000011457 * effectiveHeight ^ 4 - 0.000000033003 * effectiveHeight ^ 5
            hor4 = 0.60407 - 0.019174 * effectiveHeight - 0.00010114 * effectiveHeight ^ 2 + 0.0000024249 * effectiveHeight ^ 3 - 0.0000023905 * effectiveHeight ^ 4 - 0.00000020871 * effectiveHeight ^ 5 - 0.0000000046897 * effectiveHeight ^ 6
            ver0 = 1.0375 - 0.013763 * effectiveHeight - 0.00010962 * effectiveHeight ^ 2 - 0.0000030277 * effectiveHeight ^ 3 - 0.000000079712 * effectiveHeight ^ 4
            ver1 = 0.86119 - 0.014577 * effectiveHeight - 0.00017374 * effectiveHeight ^ 2 - 0.000004645 * effectiveHeight ^ 3 - 0.000000067703 * effectiveHeight ^ 4
            ver2 = 0.71182 - 0.015403 * effectiveHeight - 0.0001577 * effectiveHeight ^ 2 - 0.00000080255 * effectiveHeight ^ 3 - 0.00000031968 * effectiveHeight ^ 4 - 0.000000034148 * effectiveHeight ^ 5 - 0.00000000082523 * effectiveHeight ^ 6
            ver3 = 0.59166 - 0.015863 * effectiveHeight - 0.00027797 * effectiveHeight ^ 2 - 0.0000068278 * effectiveHeight ^ 3 + 0.0000010036 * effectiveHeight ^ 4 + 0.00000003606 * effectiveHeight ^ 5 - 0.0000000075019 * effectiveHeight ^ 6 - 0.00000000053228 * effectiveHeight ^ 7 - 0.0000000000097251 * effectiveHeight ^ 8
            ver4 = 0.49326 - 0.016151 * effectiveHeight - 0.0003928 * effectiveHeight ^ 2 - 0.0000075076 * effectiveHeight ^ 3 + 0.000003148 * effectiveHeight ^ 4 + 0.000000059012 * effectiveHeight ^ 5 - 0.000000030153 * effectiveHeight ^ 6 - 0.0000000020616 * effectiveHeight ^ 7 - 0.000000000038664 * effectiveHeight ^ 8


            ' At zero height with no drop the steps are 3.262, 3.196, 3.098 and 2.962.
            carStep0 = (car0 - car1) / 5
            carStep1 = (car1 - car2) / 5
            carStep2 = (car2 - car3) / 5
            carStep3 = (car3 - car4) / 5

            horStep0 = (hor0 - hor1) / 5
            horStep1 = (hor1 - hor2) / 5
            horStep2 = (hor2 - hor3) / 5
            horStep3 = (hor3 - hor4) / 5


            verStep0 = (ver0 - ver1) / 5
            verStep1 = (ver1 - ver2) / 5
            verStep2 = (ver2 - ver3) / 5
            verStep3 = (ver3 - ver4) / 5

            ' Example at zero height with no drop: dist 210 is above car1 and gives (210 - 201.77)
            ' / 3.262 + 95 = 97.52.
            Select Case dist
                Case Is >= car1
                    power = (((dist - car1) / carStep0) + 95)
                Case Is >= car2
                    power = (((dist - car2) / carStep1) + 90)
                Case Is >= car3
                    power = (((dist - car3) / carStep2) + 85)
                Case Is < car3
                    power = (((dist - car4) / carStep3) + 80)
            End Select
            Select Case power
                Case Is >= 100
                    verFactor = ver0
                Case Is >= 95
                    verFactor = (((power - 95) * verStep0) + ver1)
                Case Is >= 90
                    verFactor = (((power - 90) * verStep1) + ver2)
                Case Is >= 85
                    verFactor = (((power - 85) * verStep2) + ver3)
                Case Is > 80
                    verFactor = ((power - 80) * verStep3) + ver4
                Case Is <= 80
                    verFactor = ver4
            End Select

            verShift = verFactor * windV

            Select Case power
                Case Is >= 95
                    power2 = power - (verShift / carStep0)
                Case Is >= 90
                    power2 = power - (verShift / carStep1)
                Case Is >= 85
                    power2 = power - (verShift / carStep2)
                Case Is < 85
                    power2 = power - (verShift / carStep3)
            End Select

            Select Case power2
                Case Is >= 100
                    horFactor = hor0
                Case Is >= 95
                    horFactor = (((power2 - 95) * horStep0) + hor1)
                Case Is >= 90
                    horFactor = (((power2 - 90) * horStep1) + hor2)
                Case Is >= 85
                    horFactor = (((power2 - 85) * horStep2) + hor3)
                Case Is > 80
                    horFactor = (((power2 - 80) * horStep3) + hor4)
                Case Is <= 80
                    horFactor = hor4
            End Select

            ' As in the other fitted clubs, neither slope nor an index factor enters the first
            ' pass.
            wind2 = horFactor * windH
            wind3 = Atan(wind2 / (dist)) * (180 / PI)
            wind4 = dir + wind3

            y0 = Math.Cos(wind4 / 180 * PI) * wind
            y1 = Math.Sin(wind4 / 180 * PI) * wind

            Select Case power2
                Case Is >= 100
                    verFactor2 = ver0
                Case Is >= 95
                    verFactor2 = (((power2 - 95) * verStep0) + ver1)
                Case Is >= 90
                    verFactor2 = (((power2 - 90) * verStep1) + ver2)
                Case Is >= 85
                    verFactor2 = (((power2 - 85) * verStep2) + ver3)
                Case Is > 80
                    verFactor2 = (((power2 - 80) * verStep3) + ver4)
                Case Is <= 80
                    verFactor2 = ver4
            End Select

            verShift2 = verFactor2 * y0

            Select Case power
                Case Is >= 95
                    awind0 = power - (verShift2 / carStep0)
                Case Is >= 90
                    awind0 = power - (verShift2 / carStep1)
                Case Is >= 85
                    awind0 = power - (verShift2 / carStep2)
                Case Is < 85
                    awind0 = power - (verShift2 / carStep3)
            End Select

            Select Case awind0
                Case Is >= 100
                    awind1 = hor0
                Case Is >= 95
                    awind1 = (((awind0 - 95) * horStep0) + hor1)
                Case Is >= 90
                    awind1 = (((awind0 - 90) * horStep1) + hor2)
                Case Is >= 85
                    awind1 = (((awind0 - 85) * horStep2) + hor3)
                Case Is > 80
                    awind1 = (((awind0 - 80) * horStep3) + hor4)
                Case Is <= 80
                    awind1 = hor4
            End Select

            ' Slope enters once here, and the bx figure divides it together with the rest of the
            ' offset.
            awind2 = awind1 * y1 + slope
            x0 = awind2 / 1.5
            If wind <> 0 And dist <> 0 Then
                '在文本框中显示dot
                Label18.Text = Math.Round((x0), 2)
                Label18.Text = Label18.Text & " bx"
                Label11.Text = Math.Round(awind2, 2)
                Label11.Text = Label11.Text & "y"


                'gap--------------------------------------------------------------
                'gap回馈
                Form4.gap = Math.Round(awind2, 2)

                'dot--------------------------------------------------------------
                'dot显示设定
                Label7.Text = Math.Round(awind0, 2)
                Label7.Text = Label7.Text & "%"

                Select Case awind0
                    Case Is >= 100
                        Form2.dot = 360
                    Case Is <= 0
                        Form2.dot = 0
                    Case Else
                        Form2.dot = awind0 / 0.2777777777777778
                End Select
                Form2.PictureBox1.Refresh()
                Form4.PictureBox1.Refresh()
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------
        If RadioButton15.Checked = True Then
            ' This club works on a 0..60 % scale. car0 is at 60 %, car1 at 50 %, and so on down to
            ' car5 at 10 %.
            effectiveHeight = heightDiff
            ' At zero height the carry anchors are 60.636, 52.474, 43.688, 34.181, 23.735 and
            ' 12.44. Example: effectiveHeight 5 lowers car0 to 53.80.
            car0 = 60.636 - 1.2105 * effectiveHeight - 0.03125 * effectiveHeight ^ 2
            car1 = 52.474 - 1.2595 * effectiveHeight - 0.038036 * effectiveHeight ^ 2
            car2 = 43.688 - 1.3205 * effectiveHeight - 0.049464 * effectiveHeight ^ 2
            car3 = 34.181 - 1.411 * effectiveHeight - 0.071429 * effectiveHeight ^ 2
            car4 = 23.735 - 1.4417 * effectiveHeight - 0.073125 * effectiveHeight ^ 2
            car5 = 12.44 - 1.3475 * effectiveHeight - 0.07125 * effectiveHeight ^ 2

            ' hor0's squared coefficient is about 1e-9, which moves it by under 0.000001 across
            ' the clamped height range. At zero height the sideways anchors run from 0.56 at 60 %
            ' to 0.12 at 10 %.
            hor0 = 0.56 - 0.025 * effectiveHeight + 0.0000000010644 * effectiveHeight ^ 2
            hor1 = 0.48486 - 0.025 * effectiveHeight - 0.00035714 * effectiveHeight ^ 2
            hor2 = 0.40571 - 0.026 * effectiveHeight - 0.00071429 * effectiveHeight ^ 2
            hor3 = 0.31914 - 0.0265 * effectiveHeight - 0.00089286 * effectiveHeight ^ 2
            hor4 = 0.2185 - 0.02775 * effectiveHeight - 0.000625 * effectiveHeight ^ 2
            hor5 = 0.12 - 0.0175 * effectiveHeight + 0.00125 * effectiveHeight ^ 2

            ' At zero height the ver anchors run from 0.51343 at 60 % to 0.11 at 10 %. ver5 is
            ' linear in height.
            ver0 = 0.51343 - 0.0225 * effectiveHeight - 0.00017857 * effectiveHeight ^ 2
            ver1 = 0.44743 - 0.0235 * effectiveHeight - 0.00017857 * effectiveHeight ^ 2
            ver2 = 0.37829 - 0.0245 * effectiveHeight - 0.00053571 * effectiveHeight ^ 2
            ver3 = 0.30171 - 0.025 * effectiveHeight - 0.00071429 * effectiveHeight ^ 2
            ver4 = 0.21 - 0.025 * effectiveHeight + 0.0000000018626 * effectiveHeight ^ 2
            ver5 = 0.11 - 0.025 * effectiveHeight

            ' The steps are per 1 % across 10 % bands.
            carStep0 = (car0 - car1) / 10
            carStep1 = (car1 - car2) / 10
            carStep2 = (car2 - car3) / 10
            carStep3 = (car3 - car4) / 10
            carStep4 = (car4 - car5) / 10
            ' The last band runs from 0 % at distance 0 up to car5 at 10 %. Example: effectiveHeight = 0 gives
            ' carStep5 = 1.244.
            carStep5 = car5 / 10


            horStep0 = (hor0 - hor1) / 10
            horStep1 = (hor1 - hor2) / 10
            horStep2 = (hor2 - hor3) / 10
            horStep3 = (hor3 - hor4) / 10
            horStep4 = (hor4 - hor5) / 10
            ' Like carStep5, the lowest sideways step runs down to 0 at 0 %. At zero height
            ' horStep5 is 0.012.
            horStep5 = hor5 / 10

            verStep0 = (ver0 - ver1) / 10
            verStep1 = (ver1 - ver2) / 10
            verStep2 = (ver2 - ver3) / 10
            verStep3 = (ver3 - ver4) / 10
            verStep4 = (ver4 - ver5) / 10
            ' At zero height verStep5 is 0.011.
            verStep5 = ver5 / 10


            ' At or above car1 it interpolates from 50 % and extrapolates past 60 above car0.
            Select Case dist
                Case Is >= car1
                    power = (((dist - car1) / carStep0) + 50)
                Case Is >= car2
                    power = (((dist - car2) / carStep1) + 40)
                ' Example at zero height: dist 40 lies between car3 and car2 and gives (40 -
                ' 34.181) / 0.9507 + 30 = 36.12.
                Case Is >= car3
                    power = (((dist - car3) / carStep2) + 30)
                Case Is >= car4
                    power = (((dist - car4) / carStep3) + 20)
                ' Example: dist 20 lands here and gives (20 - 12.44) / 1.1295 + 10 = 16.69.
                Case Is >= car5
                    power = (((dist - car5) / carStep4) + 10)
                Case Is < car5
                    ' Below car5 the power is proportional to distance. Example: dist 6.22 at effectiveHeight
                    ' = 0 gives 5 %.
                    power = dist / carStep5
            End Select
            ' Held at ver0 from 60 % upward. Below 10 % it falls linearly to 0 at 0 % power.
            Select Case power
                Case Is >= 60
                    verFactor = ver0
                Case Is >= 50
                    verFactor = (((power - 50) * verStep0) + ver1)
                Case Is >= 40
                    verFactor = (((power - 40) * verStep1) + ver2)
                ' Example: power 36.12 gives 6.12 * verStep2 + ver3. With verStep2 = (0.37829 -
                ' 0.30171) / 10 = 0.007658, that is about 0.3486.
                Case Is >= 30
                    verFactor = (((power - 30) * verStep2) + ver3)
                Case Is >= 20
                    verFactor = (((power - 20) * verStep3) + ver4)
                Case Is >= 10
                    verFactor = (((power - 10) * verStep4) + ver5)
                Case Is < 10
                    ' Scales from zero at 0 % power to ver5 / 10 per percent. At 10 % this equals
                    ' ver5.
                    verFactor = power * verStep5
            End Select

            verShift = verFactor * windV

            ' The correction bands follow power, with carStep5 used below 10 %.
            Select Case power
                Case Is >= 50
                    power2 = power - (verShift / carStep0)
                Case Is >= 40
                    power2 = power - (verShift / carStep1)
                Case Is >= 30
                    power2 = power - (verShift / carStep2)
                Case Is >= 20
                    power2 = power - (verShift / carStep3)
                Case Is >= 10
                    power2 = power - (verShift / carStep4)
                Case Is < 10
                    ' At very short distances carStep5 is small, so a given wind distance moves
                    ' the power far.
                    power2 = power - (verShift / carStep5)
            End Select

            ' These are the same six bands as the verFactor lookup, read at power2 instead.
            Select Case power2
                Case Is >= 60
                    horFactor = hor0
                Case Is >= 50
                    horFactor = (((power2 - 50) * horStep0) + hor1)
                Case Is >= 40
                    horFactor = (((power2 - 40) * horStep1) + hor2)
                Case Is >= 30
                    horFactor = (((power2 - 30) * horStep2) + hor3)
                Case Is >= 20
                    horFactor = (((power2 - 20) * horStep3) + hor4)
                Case Is >= 10
                    horFactor = (((power2 - 10) * horStep4) + hor5)
                Case Is < 10
                    ' Below 10 % the sideways factor also falls linearly to 0 at 0 %.
                    horFactor = power2 * horStep5
            End Select
            ' This club's first pass also has no slope and no index-based factor.
            wind2 = horFactor * windH

            wind3 = Atan(wind2 / (dist)) * (180 / PI)
            wind4 = dir + wind3
            y0 = Math.Cos(wind4 / 180 * PI) * wind
            y1 = Math.Sin(wind4 / 180 * PI) * wind

            Select Case power2
                Case Is >= 60
                    verFactor2 = ver0
                Case Is >= 50
                    verFactor2 = (((power2 - 50) * verStep0) + ver1)
                Case Is >= 40
                    verFactor2 = (((power2 - 40) * verStep1) + ver2)
                Case Is >= 30
                    verFactor2 = (((power2 - 30) * verStep2) + ver3)
                Case Is >= 20
                    verFactor2 = (((power2 - 20) * verStep3) + ver4)
                Case Is >= 10
                    verFactor2 = (((power2 - 10) * verStep4) + ver5)
                Case Is < 10
                    verFactor2 = power2 * verStep5
            End Select

            verShift2 = verFactor2 * y0

            ' The final power returns to the wind-free power and its band, as in the other blocks.
            Select Case power
                Case Is >= 50
                    awind0 = power - (verShift2 / carStep0)
                Case Is >= 40
                    awind0 = power - (verShift2 / carStep1)
                Case Is >= 30
                    awind0 = power - (verShift2 / carStep2)
                Case Is >= 20
                    awind0 = power - (verShift2 / carStep3)
                Case Is >= 10
                    awind0 = power - (verShift2 / carStep4)
                Case Is < 10
                    awind0 = power - (verShift2 / carStep5)
            End Select

            Select Case awind0
                Case Is >= 60
                    awind1 = hor0
                Case Is >= 50
                    awind1 = (((awind0 - 50) * horStep0) + hor1)
                Case Is >= 40
                    awind1 = (((awind0 - 40) * horStep1) + hor2)
                Case Is >= 30
                    awind1 = (((awind0 - 30) * horStep2) + hor3)
                Case Is >= 20
                    awind1 = (((awind0 - 20) * horStep3) + hor4)
                Case Is >= 10
                    awind1 = (((awind0 - 10) * horStep4) + hor5)
                Case Is < 10
                    ' Below 10 % the final sideways factor is proportional to the final power.
                    awind1 = awind0 * horStep5
            End Select

            ' This is the unadjusted offset. The index block below may replace it, while x0 is
            ' taken from this value.
            awind2 = awind1 * y1 + slope

            ' x0 is taken before the adjustment below, so the bx label does not include it. Only
            ' the offset label, the gap and the percent carry it.
            x0 = awind2 / 1.5

            ' ComboBox1 and CheckBox2 raise the final power by dividing it by 0.98 down to 0.83.
            ' The offset is divided by 0.98, 0.95 or 0.93 by index. Index 0 with the box checked
            ' changes the power only. Example: index 2 unchecked turns 45 % into 50 %.
            If ComboBox1.SelectedIndex = 0 And CheckBox2.Checked = False Then
                awind0 = awind0
                awind2 = awind1 * y1 + slope
            ElseIf ComboBox1.SelectedIndex = 0 And CheckBox2.Checked = True Then
                ' Example: 45 % becomes 45.92 %, and the offset is left as computed.
                awind0 = awind0 / 0.98
            ElseIf ComboBox1.SelectedIndex = 1 And CheckBox2.Checked = False Then
                ' Example: 45 % becomes 47.37 %, and an offset of 2.0 becomes 2.04.
                awind0 = awind0 / 0.95
                awind2 = ((awind1 * y1 + slope) / 0.98)
            ElseIf ComboBox1.SelectedIndex = 1 And CheckBox2.Checked = True Then
                ' Example: 45 % becomes 48.39 %, with the same offset divisor, 0.98, as the
                ' unchecked index 1.
                awind0 = awind0 / 0.93
                awind2 = ((awind1 * y1 + slope) / 0.98)
            ElseIf ComboBox1.SelectedIndex = 2 And CheckBox2.Checked = False Then
                ' The offset divisor is 0.95, so an offset of 2.0 becomes 2.11.
                awind0 = awind0 / 0.9
                awind2 = ((awind1 * y1 + slope) / 0.95)
            ElseIf ComboBox1.SelectedIndex = 2 And CheckBox2.Checked = True Then
                ' Example: 45 % becomes 51.14 %.
                awind0 = awind0 / 0.88
                awind2 = ((awind1 * y1 + slope) / 0.95)
            ElseIf ComboBox1.SelectedIndex = 3 And CheckBox2.Checked = False Then
                ' Example: 45 % becomes 52.94 %, and an offset of 2.0 becomes 2.15.
                awind0 = awind0 / 0.85
                awind2 = ((awind1 * y1 + slope) / 0.93)
            ElseIf ComboBox1.SelectedIndex = 3 And CheckBox2.Checked = True Then
                ' Example: 45 % becomes 54.22 %, the largest raise. An index outside 0..3, such as
                ' -1, matches no branch and leaves both values as computed.
                awind0 = awind0 / 0.83
                awind2 = ((awind1 * y1 + slope) / 0.93)
            End If
            ' The adjusted power can pass 100 here, in which case the dot is held at 360.
            If wind <> 0 And dist <> 0 Then
                '距离显示-------------------------------------------------------------------------------------------------------------
                Label18.Text = Math.Round((x0), 2)
                ' x0 was taken before the adjustment, so the bx label can differ from the offset
                ' label by the divisor. With index 3, an offset shown as 2.15y still shows 1.33
                ' bx.
                Label18.Text = Label18.Text & " bx"
                Label11.Text = Math.Round(awind2, 2)
                Label11.Text = Label11.Text & "y"

                '感应器-------------------------------------------------------------------------------------------------------------
                Form4.gap = Math.Round(awind2, 2)
                'dot--------------------------------------------------------------------------
                'dot显示设定
                Label7.Text = Math.Round(awind0, 2)
                Label7.Text = Label7.Text & "%"

                Select Case awind0
                    Case Is >= 100
                        Form2.dot = 360
                    Case Is <= 0
                        Form2.dot = 0
                    Case Else
                        ' Example: an adjusted 54.22 % gives a dot of 195.2.
                        Form2.dot = awind0 / 0.2777777777777778
                End Select
                Form2.PictureBox1.Refresh()
                Form4.PictureBox1.Refresh()
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------
        If RadioButton1.Checked = True Then
            'T1w
            club = "t1w"
        ElseIf RadioButton5.Checked = True Then
            'T2w
            club = "t2w"
        ElseIf RadioButton6.Checked = True Then
            'T3w
            club = "t3w"
        ElseIf RadioButton7.Checked = True Then
            'T2i
            club = "t2i"
        ElseIf RadioButton4.Checked = True Then
            ' This chain stops at the first checked button in this order. The calculation blocks
            ' above are separate Ifs that each check only their own button.
            club = "bi1w"
        ElseIf RadioButton15.Checked = True Then
            ' If none of these six buttons is checked, club keeps its previous value and no block
            ' above writes any output. The other radio buttons still trigger this handler.
            club = "bi6i"
        End If
        '-------------------------------------------------------------------------------------------------------------
    End Sub


End Class
