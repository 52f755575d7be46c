Option Strict Off
Option Explicit On

Partial Module modNormales
	
	
	''' <summary>
	''' Fills tabCoefficientsNormales with 108 reference stations, at indices 0 to 107, one With
	''' block per station. Each block sets a position, then five coefficients (A to E) each for
	''' normal maximum temperature, minimum temperature and precipitation, then six (A to F) each
	''' for the spread of maximum and minimum temperature. The sub takes no input, and its only
	''' effect is on this table. With Option Strict Off, a literal assigned to a narrower numeric
	''' field is converted without any compile error.
	''' </summary>
	Sub InitialiserTableauCoefficientsNormales()

        '   Stations

        ReDim tabCoefficientsNormales(107)

        ' i starts at -1 so that the increment before the first block lands on slot 0. Every block
        ' increments before it writes, so i always equals the index of the block being filled, and
        ' it ends at 107.
        Dim i As Integer = -1
        ' The station number in each trailing comment matches the index only while the blocks stay
        ' in order and none is skipped. Inserting, removing or moving a block renumbers every
        ' station after it.
        i = i + 1   'station 0
        ' With works directly on the array element, so the element type must be a Structure. ReDim
        ' leaves class-type slots as Nothing, and the first member assignment would then throw
        ' NullReferenceException. For a Structure, the assignments change the element in the array
        ' itself, not a copy.
        With tabCoefficientsNormales(i)
            ' Latitude is in decimal degrees and is north for every station here, from about 42 to
            ' 49.5. Here 48.5667 is 48 degrees plus 0.5667 × 60 = 34 minutes. Four decimals of a
            ' degree is about 11 m of latitude (111 km per degree × 0.0001).
            .latitude = 48.5667
            ' Longitude is in decimal degrees and is negative for every station, from about -52 to
            ' -83, as western longitudes are in this notation. Here -78.1333 is 78 degrees plus
            ' 0.1333 × 60 = 8 minutes. A sign dropped here would place the station on the other
            ' side of the prime meridian.
            .longitude = -78.1333
            ' These are the five coefficients for normal daily maximum temperature. Their size
            ' drops by about two orders of magnitude per letter (here about -11, -0.17, 0.0056,
            ' -0.000026, 0.00000003). An exponent typed one step off therefore scales its term by
            ' ten and is easy to miss by eye.
            .tMaxA = -11.038
            ' In this block tMaxB to tMaxE alternate in sign: B negative, C positive, D negative,
            ' E positive. Nearly every block keeps that order for the maximum set, so a sign that
            ' breaks it in an edited block is a quick thing to check against the source values.
            .tMaxB = -0.17238
            ' tMaxC is the first positive term of the set. At 0.0055507 it is about a thirtieth of
            ' tMaxB in size, which fits the drop in magnitude from one letter to the next.
            .tMaxC = 0.0055507
            ' tMaxD is written as a fixed decimal with four leading zeros after the point. In this
            ' early part of the table that form is used down to about 1E-05, and scientific
            ' notation is used below that.
            .tMaxD = -0.000025558
            ' 31.905E-09 is the same value as 3.1905E-08; later blocks use the second form. Both
            ' are Double literals.
            .tMaxE = 31.905E-09
            ' The minimum-temperature set uses the same A to E layout as the maximum set. The two
            ' sets are separate numbers, and nothing in this sub keeps one curve above the other.
            .tMinA = -23.386
            ' tMinB, at -0.099669, is a little over half of tMaxB (-0.17238). tMinC and tMinD are
            ' also smaller in size than their maximum-set partners (0.0043312 against 0.0055507
            ' for C), so the two sets cannot be swapped without changing every term.
            .tMinB = -0.099669
            ' tMinC keeps the same positive sign as tMaxC. In this block the minimum set follows
            ' the same sign order as the maximum set, B through E.
            .tMinC = 0.0043312
            ' tMinD is -0.000019416, or -1.9416E-05 in the scientific form that later blocks use
            ' for the same column.
            .tMinD = -0.000019416
            ' tMinE uses the same mantissa-above-ten form as tMaxE: 22.858E-09 equals 2.2858E-08.
            .tMinE = 22.858E-09
            ' The precipitation set also runs A to E. The values are stored exactly as written;
            ' nothing here clamps or checks them.
            .précA = 1.9351
            ' précB to précE alternate in sign here (negative, positive, negative, positive), as
            ' in the temperature sets. Across the table, though, précB is positive in many blocks
            ' and précC negative in many, so no sign rule holds for the precipitation column.
            .précB = -0.031606
            ' précC is 0.00048842. The later precipitation terms in this block run about a tenth
            ' of the matching tMin terms in size (précD -1.8836E-06 against tMinD -0.000019416).
            .précC = 0.00048842
            ' From précD onward, the precipitation values in this block already use scientific
            ' notation, though the temperature columns of the same block do not. The form of a
            ' literal does not change its value.
            .précD = -1.8836E-06
            ' précE is the last precipitation term. There is no précF, so the precipitation set
            ' has five letters, like the two normal temperature sets.
            .précE = 2.1263E-09

            ' The spread of the maximum temperature takes six coefficients, A to F, one more than
            ' the normal curves. A field left out of a block keeps the default value ReDim gave
            ' it, and no error is raised.
            .sTMaxA = 1.48
            ' In this block the maximum spread runs A positive, then B to F alternate starting
            ' negative. The minimum spread below starts with a positive B (sTMinB 0.017012, sTMinC
            ' -0.00040148), so its signs from B to F are the exact opposite. Putting a value under
            ' the wrong prefix would flip its expected sign.
            .sTMaxB = -0.0068329
            ' sTMaxC is 0.000070943, about a hundredth of sTMaxB. This is the same
            ' two-orders-per-letter drop as in the normal sets.
            .sTMaxC = 0.000070943
            ' sTMaxD is written as a fixed decimal with six zeros after the point. Reading it as
            ' -5.2593E-07 makes the exponent easier to check.
            .sTMaxD = -0.00000052593
            ' sTMaxE is 1.6809E-09. Its exponent sits three steps below sTMaxD, so the spacing
            ' between letters is not even.
            .sTMaxE = 1.6809E-09
            ' sTMaxF, at -1.7596E-12, is the smallest term of the set and about twelve orders of
            ' magnitude below sTMaxA.
            .sTMaxF = -1.7596E-12

            ' The spread of the minimum temperature uses the same six-letter layout. Every field
            ' is set by name, so a value put under sTMax instead of sTMin still compiles.
            .sTMinA = 1.5299
            ' sTMinB is positive and about 0.017, where sTMaxB is negative and about -0.007. The
            ' minimum spread has the larger B term in this block.
            .sTMinB = 0.017012
            ' sTMinC is -0.00040148, about six times sTMaxC in size and opposite in sign.
            .sTMinC = -0.00040148
            ' sTMinD is 0.000002665, or 2.665E-06 written in scientific form.
            .sTMinD = 0.000002665
            ' sTMinE is -7.4613E-09. It is negative where sTMaxE is positive, which continues the
            ' sign mirror between the two spread sets.
            .sTMinE = -7.4613E-09
            ' sTMinF is 7.7976E-12, positive, where sTMaxF is negative. It is the last field set
            ' for this station, and the block then closes.
            .sTMinF = 7.7976E-12

        End With

        ' Every block from here on repeats the layout of station 0; only the values change.
        i = i + 1                 'station 1
        ' With evaluates tabCoefficientsNormales(i) once, when the block starts, so every member
        ' line up to End With writes to element 1. A change to i inside the block would not move
        ' the writes to another slot; only the next With picks up the new index.
        With tabCoefficientsNormales(i)
            ' Here 46.05 is 46 degrees plus 0.05 × 60 = 3 minutes.
            .latitude = 46.05
            ' Here -73.1833 is 73 degrees plus 0.1833 × 60 = 11 minutes.
            .longitude = -73.1833
            ' tMaxA here is -5.3464, against -11.038 for station 0. Neighbouring indices are not
            ' ordered by any coefficient, so no rule about this column can be checked from its
            ' position in the table.
            .tMaxA = -5.3464
            .tMaxB = -0.18802
            .tMaxC = 0.0053746
            .tMaxD = -0.000024268
            .tMaxE = 29.992E-09
            .tMinA = -16.965
            .tMinB = -0.095439
            .tMinC = 0.0041315
            .tMinD = -0.000018879
            .tMinE = 22.826E-09
            ' précA is 2.5443 here, against 1.9351 in station 0. Both are positive, as précA is in
            ' every block except stations 9, 22, 26, 34 and 35.
            .précA = 2.5443
            .précB = -0.01617
            .précC = 0.00023139
            .précD = -8.9304E-07
            .précE = 1.0626E-09

            ' sTMaxA is 1.314, a little lower than station 0's 1.48. In this part of the table
            ' most sTMaxA values lie between about 1.1 and 1.8.
            .sTMaxA = 1.314
            .sTMaxB = -0.007702
            .sTMaxC = 0.000055226
            .sTMaxD = -0.00000027619
            .sTMaxE = 6.7301E-10
            ' sTMaxF here is -4.9585E-13, one exponent step below station 0's -1.7596E-12. The
            ' exponents of the F terms vary from block to block, so none can be copied from a
            ' neighbour.
            .sTMaxF = -4.9585E-13

            .sTMinA = 1.3759
            .sTMinB = 0.018769
            .sTMinC = -0.00051751
            .sTMinD = 0.0000038637
            .sTMinE = -1.1702E-08
            .sTMinF = 1.2693E-11

        End With

        ' If the ReDim bound were smaller than the number of blocks, the With after the first
        ' increment past the bound would throw IndexOutOfRangeException. Every slot before that
        ' one would already be filled, and the rest of the sub would not run.
        i = i + 1                 'station 2
        With tabCoefficientsNormales(i)
            ' Here 48.1 is 48 degrees plus 6 minutes (0.1 × 60).
            .latitude = 48.1
            ' Here -65.0667 is 65 degrees plus 0.0667 × 60 = 4 minutes. One minute is 1/60 =
            ' 0.01667 degree, so four decimals show each whole minute as a multiple of that,
            ' rounded.
            .longitude = -65.0667
            .tMaxA = -4.6752
            .tMaxB = -0.22299
            .tMaxC = 0.0052698
            .tMaxD = -0.000023025
            .tMaxE = 28.067E-09
            .tMinA = -14.879
            .tMinB = -0.15702
            .tMinC = 0.0043579
            .tMinD = -0.000018962
            .tMinE = 22.54E-09
            .précA = 2.6977
            .précB = -0.02436
            .précC = 0.0003192
            .précD = -1.2429E-06
            .précE = 1.5211E-09

            ' sTMaxC is negative here (-0.0000019649) and sTMaxD positive, the reverse of stations
            ' 0 and 1. The sign order of the maximum spread set therefore changes between blocks,
            ' unlike that of the normal temperature sets.
            .sTMaxA = 1.1427
            .sTMaxB = -0.004711
            .sTMaxC = -0.0000019649
            .sTMaxD = 0.00000021277
            .sTMaxE = -1.0707E-09
            .sTMaxF = 1.6461E-12

            ' sTMinA is 1.0287, the lowest starting value of the minimum spread among the first
            ' few stations. Station 0 has 1.5299 and station 1 has 1.3759.
            .sTMinA = 1.0287
            .sTMinB = 0.01934
            .sTMinC = -0.00046333
            .sTMinD = 0.00000334
            .sTMinE = -9.9279E-09
            .sTMinF = 1.063E-11

        End With

        i = i + 1                 'station 3
        With tabCoefficientsNormales(i)
            ' Here 45.15 is 45 degrees plus 0.15 × 60 = 9 minutes. Station 90 has the same
            ' latitude, about 1 degree of longitude away at -61.9833 against -71.8; the two differ
            ' by 9.8 degrees of longitude.
            .latitude = 45.15
            ' Here -71.8 is 71 degrees plus 0.8 × 60 = 48 minutes.
            .longitude = -71.8
            .tMaxA = -4.1981
            .tMaxB = -0.16763
            .tMaxC = 0.0049356
            .tMaxD = -0.000022423
            .tMaxE = 27.813E-09
            .tMinA = -15.101
            .tMinB = -0.13278
            .tMinC = 0.0043206
            .tMinD = -0.0000194
            .tMinE = 23.536E-09
            ' précA 2.8605 is among the higher values of this early part of the table. précB, at
            ' -0.035915, is also larger in size than in most neighbouring blocks.
            .précA = 2.8605
            .précB = -0.035915
            .précC = 0.00052062
            .précD = -2.1696E-06
            .précE = 2.7908E-09

            .sTMaxA = 1.3921
            .sTMaxB = -0.0048528
            .sTMaxC = 0.000064589
            .sTMaxD = -0.00000073528
            .sTMaxE = 2.9872E-09
            .sTMaxF = -3.761E-12

            .sTMinA = 1.4478
            .sTMinB = 0.012264
            .sTMinC = -0.00035655
            .sTMinD = 0.0000025539
            .sTMinE = -7.4225E-09
            .sTMinF = 7.8336E-12

        End With

        i = i + 1                 'station 4
        With tabCoefficientsNormales(i)
            ' 45.1367 does not fall on a whole minute (0.1367 × 60 = 8.2 minutes), unlike most
            ' latitudes in the table.
            .latitude = 45.1367
            ' Here -74.1667 is 74 degrees plus 0.1667 × 60 = 10 minutes. Stations 94 and 95 use
            ' the same fraction at -64.1667.
            .longitude = -74.1667
            ' This block and several later ones carry seven to nine significant digits, where most
            ' carry five. The extra digits survive only if the fields are Double. A Single field
            ' holds about seven, and under Option Strict Off the narrowing happens silently.
            .tMaxA = -5.480442
            .tMaxB = -0.17932124
            .tMaxC = 0.00527344
            .tMaxD = -0.00002385909
            .tMaxE = 29.480958E-09
            .tMinA = -16.149508
            .tMinB = -0.10725141
            .tMinC = 0.004197847
            .tMinD = -0.000019180257
            .tMinE = 23.396893E-09
            ' précB here is -0.0063454434, about a fifth of station 3's -0.035915. Values in the
            ' same column can differ by that much between blocks.
            .précA = 2.0216558
            .précB = -0.0063454434
            .précC = 0.00014632008
            .précD = -5.56943E-07
            .précE = 5.753309E-10

            .sTMaxA = 1.4311804
            .sTMaxB = -0.009455053
            .sTMaxC = 0.00010062206
            .sTMaxD = -7.622641E-07
            .sTMaxE = 2.5940785E-09
            .sTMaxF = -2.9615125E-12

            .sTMinA = 1.3946089
            .sTMinB = 0.014868746
            .sTMinC = -0.00045589436
            .sTMinD = 0.0000035021908
            .sTMinE = -1.0750925E-08
            .sTMinF = 1.1743814E-11

        End With

        i = i + 1                 'station 5
        With tabCoefficientsNormales(i)
            ' Here 46.6667 is 46 degrees plus 0.6667 × 60 = 40 minutes.
            .latitude = 46.6667
            ' Here -71.9167 is 71 degrees plus 0.9167 × 60 = 55 minutes. This is the rounded form
            ' of the fraction that station 9 writes as .9166.
            .longitude = -71.9167
            .tMaxA = -6.3880596
            .tMaxB = -0.19262595
            .tMaxC = 0.005487041
            .tMaxD = -0.00002488143
            .tMaxE = 30.95449E-09
            .tMinA = -17.840322
            .tMinB = -0.10066477
            .tMinC = 0.004171208
            .tMinD = -0.000019020694
            .tMinE = 23.03532E-09
            .précA = 2.753503
            .précB = -0.03309972
            .précC = 0.0004802191
            .précD = -1.8419883E-06
            .précE = 2.1063733E-09

            ' sTMaxA is 1.7030267 and sTMinA is 1.7391545 in this block. Both are higher than the
            ' 1.3 to 1.5 of the blocks around it.
            .sTMaxA = 1.7030267
            .sTMaxB = -0.013968419
            .sTMaxC = 0.00012799456
            .sTMaxD = -6.33414E-07
            .sTMaxE = 1.3534662E-09
            .sTMaxF = -8.180105E-13

            .sTMinA = 1.7391545
            .sTMinB = 0.023076562
            .sTMinC = -0.0006321696
            .sTMinD = 0.0000046777286
            .sTMinE = -1.4090448E-08
            .sTMinF = 1.5271898E-11

        End With

        i = i + 1                 'station 6
        With tabCoefficientsNormales(i)
            ' Here 45.8833 is 45 degrees plus 0.8833 × 60 = 53 minutes.
            .latitude = 45.8833
            ' Here -72.4833 is 72 degrees plus 0.4833 × 60 = 29 minutes.
            .longitude = -72.4833
            .tMaxA = -5.2137
            .tMaxB = -0.18312
            .tMaxC = 0.0053556
            .tMaxD = -0.000024352
            ' tMaxE is written as 30.29E-09, which is 3.029E-08. The mantissa above ten is the
            ' form tMaxE and tMinE take in stations 0 to 7. From station 8 onward the same columns
            ' are written with one digit before the point.
            .tMaxE = 30.29E-09
            .tMinA = -15.369
            .tMinB = -0.12776
            .tMinC = 0.004451
            .tMinD = -0.000020135
            .tMinE = 24.485E-09
            .précA = 2.8846
            .précB = -0.020609
            .précC = 0.00026802
            .précD = -9.7406E-07
            .précE = 1.0875E-09

            .sTMaxA = 1.437
            .sTMaxB = -0.0072807
            .sTMaxC = 0.000061165
            .sTMaxD = -0.0000004592
            .sTMaxE = 1.5881E-09
            .sTMaxF = -1.7867E-12

            .sTMinA = 1.4826
            .sTMinB = 0.0098942
            .sTMinC = -0.00034422
            .sTMinD = 0.0000028765
            .sTMinE = -7.7678E-09
            .sTMinF = 8.399E-12

        End With

        i = i + 1                 'station 7
        With tabCoefficientsNormales(i)
            ' Here 45.3 is 45 degrees plus 18 minutes. Station 18 has the same latitude at -74.05,
            ' which is 1.15 degrees of longitude, or about 1.15 × 111 × cos 45.3° ≈ 90 km, further
            ' west.
            .latitude = 45.3
            .longitude = -72.9
            .tMaxA = -4.238615
            .tMaxB = -0.18067195
            .tMaxC = 0.005202825
            ' This literal has more digits than its neighbours. With a Double field all of them
            ' are kept; with a Single field the tail beyond about seven digits is lost.
            .tMaxD = -0.0000235368546875
            .tMaxE = 29.155188E-09
            .tMinA = -15.994653
            .tMinB = -0.10722497
            .tMinC = 0.004210393
            .tMinD = -0.00001923000928125
            .tMinE = 23.441636E-09
            .précA = 2.721362
            .précB = -0.014965629
            .précC = 0.00023265263
            ' précD here has nine significant digits. Several columns in this block mix lengths,
            ' so the number of digits in a literal does not mark which values were edited.
            .précD = -8.77057625E-07
            .précE = 9.710931E-10

            .sTMaxA = 1.4477752
            .sTMaxB = -0.006121213
            .sTMaxC = 0.00005064834
            .sTMaxD = -5.098174E-07
            .sTMaxE = 2.087469E-09
            .sTMaxF = -2.6325647E-12

            .sTMinA = 1.579976
            .sTMinB = 0.01442661
            .sTMinC = -0.00045937527
            .sTMinD = 3.4965726E-06
            .sTMinE = -1.0645636E-08
            .sTMinF = 1.1583911E-11

        End With

        i = i + 1                 'station 8
        With tabCoefficientsNormales(i)
            ' Here 45.8 is 45 degrees plus 0.8 × 60 = 48 minutes.
            .latitude = 45.8
            ' -73 is an Integer literal. It widens to the field's floating type with no loss, so a
            ' whole-degree position needs no decimal point.
            .longitude = -73
            .tMaxA = -5.6332
            .tMaxB = -0.17506
            .tMaxC = 0.0052649
            ' From this block on, scientific notation replaces most fixed decimals. For example,
            ' -2.396E-05 is -0.00002396.
            .tMaxD = -2.396E-05
            .tMaxE = 2.9736E-08
            .tMinA = -16.958
            .tMinB = -0.090803
            .tMinC = 0.0040685
            .tMinD = -1.8755E-05
            .tMinE = 2.2868E-08
            .précA = 2.3207
            .précB = -0.0070661
            .précC = 0.00016148
            .précD = -6.3959E-07
            .précE = 7.156E-10

            .sTMaxA = 1.4193
            .sTMaxB = -0.0081164
            .sTMaxC = 6.8238E-05
            .sTMaxD = -4.8343E-07
            .sTMaxE = 1.6094E-09
            .sTMaxF = -1.7559E-12

            ' sTMinA is 1.563 here, close to station 7's 1.579976. The blocks still differ in
            ' every other term.
            .sTMinA = 1.563
            .sTMinB = 0.013292
            .sTMinC = -0.00045496
            .sTMinD = 3.5715E-06
            .sTMinE = -1.1107E-08
            .sTMinF = 1.2268E-11

        End With

        i = i + 1                 'station 9
        With tabCoefficientsNormales(i)
            ' Here 45.0333 is 45 degrees plus 0.0333 × 60 = 2 minutes.
            .latitude = 45.0333
            ' -73.9166 cuts off the fraction for 55 minutes (0.91666...), where other blocks round
            ' it to .9167. An exact comparison of coordinates would treat the two forms as
            ' different.
            .longitude = -73.9166
            ' Here tMaxA is about -17.9 and tMaxB is positive (0.207), where most blocks have
            ' about -5 and -0.18. Stations 22, 26, 34 and 35 have the same shape. Each block is a
            ' separate set of numbers, so neighbouring blocks give no check on a value in these.
            .tMaxA = -17.873127
            .tMaxB = 0.2073993
            .tMaxC = 0.0015131898
            .tMaxD = -8.902491E-06
            .tMaxE = 8.316856E-09
            .tMinA = -20.733845
            .tMinB = 0.09070371
            .tMinC = 0.002091635
            .tMinD = -9.484065E-06
            .tMinE = 7.285777E-09
            ' précA is -12.292236 here, with a positive précB. précA is negative in this block and
            ' in stations 22, 26, 34 and 35 only. Every other block has it between 0.51275 and
            ' about 5.5, so a negative value elsewhere would stand alone.
            .précA = -12.292236
            .précB = 0.29796958
            .précC = -0.0022181333
            .précD = 7.377562E-06
            .précE = -9.172147E-09

            ' sTMaxA is 4.2555046, about three times the 1.3 to 1.5 of the nearby blocks. sTMaxB,
            ' at -0.101, is about ten times their usual -0.005 to -0.01.
            .sTMaxA = 4.2555046
            .sTMaxB = -0.10125903
            .sTMaxC = 0.0013955039
            .sTMaxD = -9.362685E-06
            .sTMaxE = 2.907523E-08
            .sTMaxF = -3.3371216E-11

            ' sTMinA here is about 9.6, where most blocks have about 1 to 1.8, and the later terms
            ' are several times larger with alternating signs. A small change to any of them moves
            ' the sum much more than it would in a typical block.
            .sTMinA = 9.628267
            ' sTMinB is negative here (-0.25240928). It is negative in stations 9, 22, 26, 34 and
            ' 35 only, and positive in every other block.
            .sTMinB = -0.25240928
            .sTMinC = 0.0028642463
            .sTMinD = -1.5819582E-05
            .sTMinE = 4.2064094E-08
            .sTMinF = -4.283859E-11

        End With

        i = i + 1                 'station 10
        With tabCoefficientsNormales(i)
            ' Here 45.05 is 45 degrees plus 0.05 × 60 = 3 minutes.
            .latitude = 45.05
            .longitude = -72.8333
            .tMaxA = -4.7175
            .tMaxB = -0.19055
            .tMaxC = 0.0051738
            .tMaxD = -2.334E-05
            .tMaxE = 2.9039E-08
            .tMinA = -12.582
            .tMinB = -0.15314
            .tMinC = 0.004592
            .tMinD = -2.0627E-05
            .tMinE = 2.5265E-08
            ' précA is 0.51275, the smallest précA of any block where it is positive.
            .précA = 0.51275
            .précB = -0.032243
            .précC = 0.00068781
            .précD = -2.9423E-06
            .précE = 3.5236E-09

            .sTMaxA = 1.5815
            .sTMaxB = -0.0013591
            ' sTMaxC is negative here (-1.6643E-05) and sTMaxD is also negative. That breaks the
            ' alternation that station 0 shows for the maximum spread set.
            .sTMaxC = -1.6643E-05
            .sTMaxD = -1.7852E-08
            .sTMaxE = 4.9838E-10
            .sTMaxF = -8.4837E-13

            .sTMinA = 1.7024
            ' sTMinB here is 0.00058627, about a seventeenth of station 11's 0.010048507
            ' (0.010048507 / 0.00058627 ≈ 17.1). It is positive, but by far the smallest sTMinB in
            ' the table.
            .sTMinB = 0.00058627
            .sTMinC = -0.00010285
            .sTMinD = 7.7578E-07
            .sTMinE = -2.3177E-09
            .sTMinF = 2.6116E-12

        End With

        i = i + 1                 'station 11
        With tabCoefficientsNormales(i)
            ' Here 45.0667 is 45 degrees plus 4 minutes. Station 86 has the same latitude.
            .latitude = 45.0667
            ' Here -73.7167 is 73 degrees plus 0.7167 × 60 = 43 minutes.
            .longitude = -73.7167
            .tMaxA = -3.2045813
            .tMaxB = -0.2072344
            .tMaxC = 0.00552083
            .tMaxD = -2.4943562E-05
            .tMaxE = 3.1152044E-08
            .tMinA = -13.350667
            .tMinB = -0.15335488
            .tMinC = 0.004511199
            .tMinD = -2.0256935E-05
            .tMinE = 2.4893135E-08
            .précA = 1.8389777
            .précB = -0.008051019
            .précC = 0.00019458093
            .précD = -7.758596E-07
            .précE = 8.3366913E-10

            .sTMaxA = 1.3298553
            .sTMaxB = -0.004996256
            .sTMaxC = 6.7595865E-05
            .sTMaxD = -7.661884E-07
            .sTMaxE = 3.1672847E-09
            .sTMaxF = -4.0853597E-12

            .sTMinA = 1.590792
            .sTMinB = 0.010048507
            .sTMinC = -0.00037979713
            .sTMinD = 2.9651073E-06
            .sTMinE = -9.141843E-09
            .sTMinF = 1.004799E-11

        End With

        i = i + 1                 'station 12
        With tabCoefficientsNormales(i)
            ' Here 47.35 is 47 degrees plus 0.35 × 60 = 21 minutes.
            .latitude = 47.35
            ' Here -70.0333 is 70 degrees plus 2 minutes.
            .longitude = -70.0333
            .tMaxA = -5.4938
            .tMaxB = -0.23031
            .tMaxC = 0.0056437
            .tMaxD = -2.4901E-05
            .tMaxE = 3.0535E-08
            .tMinA = -15.112
            .tMinB = -0.1399
            .tMinC = 0.004218
            .tMinD = -1.8488E-05
            .tMinE = 2.1898E-08
            .précA = 2.7962
            .précB = -0.022712
            .précC = 0.00034478
            .précD = -1.3904E-06
            .précE = 1.7884E-09

            .sTMaxA = 1.2715
            .sTMaxB = -0.0072007
            .sTMaxC = 5.075E-05
            .sTMaxD = -1.7746E-07
            .sTMaxE = 1.4247E-10
            ' sTMaxE and sTMaxF are both positive here, so the sign alternation of the maximum
            ' spread set stops after D in this block.
            .sTMaxF = 2.9203E-13

            .sTMinA = 1.116
            .sTMinB = 0.015298
            .sTMinC = -0.000396
            .sTMinD = 2.9583E-06
            .sTMinE = -9.0612E-09
            .sTMinF = 9.959E-12

        End With

        i = i + 1                 'station 13
        With tabCoefficientsNormales(i)
            ' 45.3166 cuts off the fraction for 19 minutes (0.31666...), which rounds to .3167.
            ' Like station 9's longitude, the same position written two ways would not compare
            ' equal.
            .latitude = 45.3166
            .longitude = -73.35
            .tMaxA = -4.5833
            .tMaxB = -0.18459
            .tMaxC = 0.0053484
            .tMaxD = -2.4363E-05
            .tMaxE = 3.0446E-08
            .tMinA = -13.997
            .tMinB = -0.14399
            .tMinC = 0.0045808
            .tMinD = -2.0844E-05
            .tMinE = 2.5826E-08
            ' précA is 0.64547 here, one of the few values below 1. Station 10 (0.51275) and
            ' station 37 (0.58522) are the others.
            .précA = 0.64547
            .précB = -0.016169
            .précC = 0.00043076
            .précD = -1.8437E-06
            .précE = 2.1191E-09

            .sTMaxA = 1.8104
            .sTMaxB = -0.01226
            .sTMaxC = 0.00011942
            .sTMaxD = -8.2963E-07
            .sTMaxE = 2.6873E-09
            .sTMaxF = -2.9641E-12

            .sTMinA = 1.823
            .sTMinB = 0.012108
            .sTMinC = -0.00044541
            .sTMinD = 3.4141E-06
            .sTMinE = -1.0321E-08
            .sTMinF = 1.1146E-11

        End With

        i = i + 1                 'station 14
        With tabCoefficientsNormales(i)
            ' Here 45.65 is 45 degrees plus 0.65 × 60 = 39 minutes.
            .latitude = 45.65
            ' Here -74.3333 is 74 degrees plus 0.3333 × 60 = 20 minutes.
            .longitude = -74.3333
            .tMaxA = -6.0563
            .tMaxB = -0.16787
            .tMaxC = 0.0052464
            .tMaxD = -2.4006E-05
            .tMaxE = 2.9848E-08
            .tMinA = -16.433
            .tMinB = -0.11205
            .tMinC = 0.0042441
            .tMinD = -1.9299E-05
            .tMinE = 2.344E-08
            .précA = 2.7754
            .précB = -0.01484
            .précC = 0.00021418
            .précD = -8.1045E-07
            .précE = 9.3365E-10

            .sTMaxA = 1.3268
            .sTMaxB = -0.0069414
            .sTMaxC = 6.6441E-05
            .sTMaxD = -5.029E-07
            .sTMaxE = 1.7031E-09
            .sTMaxF = -1.8988E-12

            .sTMinA = 1.3857
            .sTMinB = 0.014115
            .sTMinC = -0.00040379
            .sTMinD = 2.9446E-06
            .sTMinE = -8.7152E-09
            .sTMinF = 9.3199E-12

        End With

        i = i + 1                 'station 15
        With tabCoefficientsNormales(i)
            ' Here 45.8167 is 45 degrees plus 49 minutes. Station 8, at 45.8, is just one minute
            ' further south.
            .latitude = 45.8167
            ' Here -73.4333 is 73 degrees plus 26 minutes.
            .longitude = -73.4333
            .tMaxA = -5.335
            .tMaxB = -0.19593
            .tMaxC = 0.0055301
            .tMaxD = -2.5008E-05
            .tMaxE = 3.1015E-08
            .tMinA = -17.172
            .tMinB = -0.1007
            .tMinC = 0.0041657
            .tMinD = -1.901E-05
            .tMinE = 2.3016E-08
            .précA = 2.3233
            .précB = -0.0066447
            .précC = 0.00010729
            .précD = -3.9348E-07
            .précE = 4.4386E-10

            .sTMaxA = 1.3219
            .sTMaxB = -0.005574
            .sTMaxC = 2.9213E-05
            .sTMaxD = -1.7637E-07
            .sTMaxE = 5.6079E-10
            .sTMaxF = -5.1716E-13

            .sTMinA = 1.4298
            .sTMinB = 0.018781
            .sTMinC = -0.00051574
            .sTMinD = 3.8481E-06
            .sTMinE = -1.1659E-08
            .sTMinF = 1.2657E-11

        End With

        i = i + 1                 'station 16
        With tabCoefficientsNormales(i)
            ' Here 46.3333 is 46 degrees plus 20 minutes.
            .latitude = 46.3333
            ' Here -71.6667 is 71 degrees plus 40 minutes. As with .3333 for 20 minutes, the
            ' fraction for 40 minutes repeats and is rounded to four decimals.
            .longitude = -71.6667
            .tMaxA = -5.777
            .tMaxB = -0.1886
            .tMaxC = 0.005361
            .tMaxD = -2.4257E-05
            .tMaxE = 3.0085E-08
            .tMinA = -17.278
            .tMinB = -0.1282
            .tMinC = 0.0044097
            .tMinD = -1.9847E-05
            .tMinE = 2.3996E-08
            .précA = 3.0721
            .précB = -0.031644
            .précC = 0.00043263
            .précD = -1.7056E-06
            .précE = 2.0843E-09

            .sTMaxA = 1.406
            .sTMaxB = -0.0060467
            .sTMaxC = 4.9504E-05
            .sTMaxD = -4.4667E-07
            .sTMaxE = 1.7189E-09
            .sTMaxF = -2.059E-12

            .sTMinA = 1.4841
            .sTMinB = 0.011891
            .sTMinC = -0.00036672
            .sTMinD = 2.7387E-06
            .sTMinE = -8.242E-09
            .sTMinF = 8.9241E-12

        End With

        i = i + 1                 'station 17
        With tabCoefficientsNormales(i)
            ' Here 45.3667 is 45 degrees plus 22 minutes. Station 92 has the same latitude.
            .latitude = 45.3667
            ' Here -71.8333 is 71 degrees plus 50 minutes. It is only 2 minutes of longitude from
            ' station 3's -71.8, though the two stations differ in latitude by 13 minutes.
            .longitude = -71.8333
            .tMaxA = -4.0837
            .tMaxB = -0.17502
            .tMaxC = 0.005087
            .tMaxD = -2.304E-05
            .tMaxE = 2.8511E-08
            .tMinA = -15.906
            .tMinB = -0.13049
            .tMinC = 0.0043234
            .tMinD = -1.9438E-05
            .tMinE = 2.3609E-08
            .précA = 2.6204
            .précB = -0.032266
            .précC = 0.00048664
            .précD = -2.0292E-06
            .précE = 2.5859E-09

            .sTMaxA = 1.3186
            .sTMaxB = -0.002689
            .sTMaxC = 3.0549E-05
            .sTMaxD = -4.8097E-07
            .sTMaxE = 2.17E-09
            .sTMaxF = -2.8425E-12

            .sTMinA = 1.5389
            .sTMinB = 0.019418
            .sTMinC = -0.00052834
            .sTMinD = 3.8686E-06
            .sTMinE = -1.1531E-08
            .sTMinF = 1.2361E-11

        End With

        i = i + 1                 'station 18
        With tabCoefficientsNormales(i)
            .latitude = 45.3
            ' Here -74.05 is 74 degrees plus 3 minutes. Station 23 shares this longitude at
            ' latitude 45.1167, which is 0.1833 degree, or about 0.1833 × 111 ≈ 20 km, further
            ' south.
            .longitude = -74.05
            .tMaxA = -4.9514
            .tMaxB = -0.17768
            .tMaxC = 0.0051174
            .tMaxD = -2.3002E-05
            .tMaxE = 2.8268E-08
            .tMinA = -13.249
            .tMinB = -0.15367
            .tMinC = 0.0046166
            .tMinD = -2.051E-05
            .tMinE = 2.4788E-08
            .précA = 2.0495
            .précB = -0.0034052
            .précC = 9.2594E-05
            .précD = -3.3875E-07
            .précE = 3.2637E-10

            .sTMaxA = 1.3783
            .sTMaxB = -0.0055011
            .sTMaxC = 2.6393E-05
            .sTMaxD = -2.398E-07
            .sTMaxE = 1.0076E-09
            .sTMaxF = -1.219E-12

            .sTMinA = 1.2793
            .sTMinB = 0.013662
            .sTMinC = -0.00040051
            .sTMinD = 2.9484E-06
            .sTMinE = -8.7488E-09
            .sTMinF = 9.3331E-12

        End With

        i = i + 1                 'station 19
        With tabCoefficientsNormales(i)
            ' Here 48.6 is 48 degrees plus 36 minutes.
            .latitude = 48.6
            ' Here -68.2167 is 68 degrees plus 13 minutes.
            .longitude = -68.2167
            .tMaxA = -5.7429
            .tMaxB = -0.2485
            .tMaxC = 0.0057077
            .tMaxD = -2.4971E-05
            .tMaxE = 3.062E-08
            .tMinA = -16.084
            .tMinB = -0.13185
            .tMinC = 0.0041149
            .tMinD = -1.8151E-05
            .tMinE = 2.164E-08
            .précA = 2.8107
            .précB = -0.02223
            .précC = 0.00024547
            .précD = -9.085E-07
            .précE = 1.1059E-09

            .sTMaxA = 1.2784
            .sTMaxB = -0.0054174
            .sTMaxC = 5.9651E-06
            ' sTMaxC, sTMaxD and sTMaxF are all positive here and only sTMaxE is negative. This is
            ' another sign order for the maximum spread set, besides those of stations 0 and 2.
            .sTMaxD = 1.5638E-07
            .sTMaxE = -8.0938E-10
            .sTMaxF = 1.2059E-12

            .sTMinA = 1.0754
            .sTMinB = 0.013522
            .sTMinC = -0.00035919
            .sTMinD = 2.6214E-06
            .sTMinE = -7.8448E-09
            .sTMinF = 8.4852E-12

        End With

        i = i + 1                 'station 20
        With tabCoefficientsNormales(i)
            ' Here 46.2 is 46 degrees plus 12 minutes.
            .latitude = 46.2
            ' Here -72.6167 is 72 degrees plus 37 minutes.
            .longitude = -72.6167
            .tMaxA = -6.1631
            .tMaxB = -0.18688
            .tMaxC = 0.005455
            .tMaxD = -2.4738E-05
            .tMaxE = 3.0679E-08
            .tMinA = -17.367
            .tMinB = -0.10562
            .tMinC = 0.0042524
            .tMinD = -1.9326E-05
            .tMinE = 2.3341E-08
            .précA = 2.2017
            .précB = -0.021618
            .précC = 0.00032399
            .précD = -1.2571E-06
            .précE = 1.4621E-09

            .sTMaxA = 1.4317
            .sTMaxB = -0.011665
            .sTMaxC = 0.00011942
            .sTMaxD = -7.4334E-07
            .sTMaxE = 2.1538E-09
            .sTMaxF = -2.1584E-12

            .sTMinA = 1.445
            .sTMinB = 0.014284
            .sTMinC = -0.0004481
            .sTMinD = 3.4229E-06
            .sTMinE = -1.0489E-08
            .sTMinF = 1.1499E-11

        End With

        i = i + 1                 'station 21
        With tabCoefficientsNormales(i)
            ' Here 48.85 is 48 degrees plus 51 minutes.
            .latitude = 48.85
            .longitude = -72.5333
            ' tMaxA is -11.418 and tMinA -25.088 here, close to station 0 (-11.038, -23.386) and
            ' station 24 (-10.708, -26.072). These three have the lowest A terms of any block
            ' outside the five with a positive tMaxB.
            .tMaxA = -11.418
            .tMaxB = -0.16568
            .tMaxC = 0.0054717
            .tMaxD = -2.5002E-05
            .tMaxE = 3.0822E-08
            .tMinA = -25.088
            .tMinB = -0.068001
            .tMinC = 0.0040598
            .tMinD = -1.8446E-05
            .tMinE = 2.1601E-08
            .précA = 2.6135
            .précB = -0.044385
            .précC = 0.00058576
            .précD = -2.351E-06
            .précE = 2.9388E-09

            .sTMaxA = 1.4649
            .sTMaxB = -0.0030252
            ' sTMaxC is negative (-6.3808E-05) and sTMaxD positive here. Station 24 has the same
            ' pattern with close values, but the two blocks are still separate sets.
            .sTMaxC = -6.3808E-05
            .sTMaxD = 6.6463E-07
            .sTMaxE = -2.3667E-09
            .sTMaxF = 2.9794E-12

            .sTMinA = 1.3425
            .sTMinB = 0.028619
            .sTMinC = -0.0006091
            .sTMinD = 4.0643E-06
            .sTMinE = -1.144E-08
            .sTMinF = 1.1839E-11

        End With

        i = i + 1                 'station 22
        With tabCoefficientsNormales(i)
            ' 45.4666 cuts off the fraction for 28 minutes (0.46666...), which rounds to .4667.
            .latitude = 45.4666
            .longitude = -74.0833
            ' This is another block with a large negative tMaxA and a positive tMaxB. Its spread
            ' sets begin near 7.7 and 13.5 instead of near 1.5.
            .tMaxA = -20.32333
            .tMaxB = 0.20054518
            .tMaxC = 0.00181274
            .tMaxD = -1.0461738E-05
            .tMaxE = 1.0530599E-08
            ' tMinA here is -34.506275, the most negative tMinA in the table, and tMinB, at
            ' 0.41240188, is the largest tMinB.
            .tMinA = -34.506275
            .tMinB = 0.41240188
            .tMinC = -0.0010061922
            .tMinD = 2.6896855E-06
            .tMinE = -9.649864E-09
            ' précA is negative here, but précE (1.709891E-09) is positive. Of the five blocks
            ' with a negative précA, this is the only one whose précE is positive.
            .précA = -7.612881
            .précB = 0.15372396
            .précC = -0.0006719487
            .précD = 4.7511946E-07
            .précE = 1.709891E-09

            .sTMaxA = 7.718983
            .sTMaxB = -0.23413071
            .sTMaxC = 0.0031962518
            .sTMaxD = -2.0774976E-05
            .sTMaxE = 6.3613626E-08
            .sTMaxF = -7.372114E-11

            ' sTMinA is 13.462086 here, the largest sTMinA in the table. Stations 34 (11.227357),
            ' 35 (9.798501), 9 (9.628267) and 26 (8.827207) follow, and every other block stays
            ' below 2.
            .sTMinA = 13.462086
            .sTMinB = -0.38204858
            .sTMinC = 0.004542024
            .sTMinD = -2.625404E-05
            .sTMinE = 7.3477494E-08
            .sTMinF = -7.954277E-11

        End With

        i = i + 1                 'station 23
        With tabCoefficientsNormales(i)
            ' Here 45.1167 is 45 degrees plus 7 minutes.
            .latitude = 45.1167
            .longitude = -74.05
            .tMaxA = -4.3818
            .tMaxB = -0.18555
            .tMaxC = 0.0052854
            .tMaxD = -2.3822E-05
            .tMaxE = 2.9405E-08
            .tMinA = -14.132
            .tMinB = -0.13747
            .tMinC = 0.0044628
            .tMinD = -2.017E-05
            .tMinE = 2.4699E-08
            .précA = 1.9787
            .précB = -0.0014597
            .précC = 7.7363E-05
            .précD = -2.8527E-07
            .précE = 2.5384E-10

            .sTMaxA = 1.4605
            .sTMaxB = -0.0056732
            .sTMaxC = 4.6022E-05
            .sTMaxD = -4.9063E-07
            .sTMaxE = 2.0455E-09
            .sTMaxF = -2.5806E-12

            .sTMinA = 1.4415
            .sTMinB = 0.01114
            .sTMinC = -0.00037238
            .sTMinD = 2.849E-06
            .sTMinE = -8.679E-09
            .sTMinF = 9.4478E-12

        End With

        i = i + 1                 'station 24
        With tabCoefficientsNormales(i)
            ' Here 48.7667 is 48 degrees plus 46 minutes. Station 21, at 48.85, is 5 minutes
            ' (about 9 km) further north and 0.5 degree of longitude (about 0.5 × 111 × cos 48.8°
            ' ≈ 37 km) further west.
            .latitude = 48.7667
            .longitude = -72.0333
            .tMaxA = -10.707698
            .tMaxB = -0.15437973
            .tMaxC = 0.005211272
            .tMaxD = -2.3837112E-05
            .tMaxE = 2.940478E-08
            ' tMinA is -26.072367 here, lower than in any block outside the five with a positive
            ' tMaxB.
            .tMinA = -26.072367
            .tMinB = -0.03543955
            .tMinC = 0.0038261903
            .tMinD = -1.7632756E-05
            .tMinE = 2.055506E-08
            .précA = 2.3192291
            .précB = -0.04514969
            .précC = 0.0005995235
            .précD = -2.2910112E-06
            .précE = 2.673428E-09

            .sTMaxA = 1.4583919
            .sTMaxB = -0.003148776
            .sTMaxC = -6.2273735E-05
            .sTMaxD = 6.0071994E-07
            .sTMaxE = -2.040233E-09
            .sTMaxF = 2.5405325E-12

            .sTMinA = 1.5909855
            .sTMinB = 0.02901423
            .sTMinC = -0.0007052418
            .sTMinD = 5.024557E-06
            .sTMinE = -1.4830125E-08
            .sTMinF = 1.5877652E-11

        End With

        i = i + 1                 'station 25
        With tabCoefficientsNormales(i)
            ' Here 46.8 is 46 degrees plus 48 minutes.
            .latitude = 46.8
            ' Here -71.3833 is 71 degrees plus 23 minutes.
            .longitude = -71.3833
            .tMaxA = -6.272
            .tMaxB = -0.2188
            .tMaxC = 0.0057445
            .tMaxD = -2.5737E-05
            .tMaxE = 3.1851E-08
            .tMinA = -17.283
            .tMinB = -0.12588
            .tMinC = 0.0043799
            .tMinD = -1.9712E-05
            .tMinE = 2.3808E-08
            .précA = 3.1391
            .précB = -0.029448
            .précC = 0.00042074
            .précD = -1.6811E-06
            .précE = 2.0592E-09

            .sTMaxA = 1.3544
            .sTMaxB = -0.010927
            .sTMaxC = 0.00010975
            .sTMaxD = -5.7893E-07
            .sTMaxE = 1.3312E-09
            .sTMaxF = -9.6976E-13

            .sTMinA = 1.2457
            .sTMinB = 0.017079
            .sTMinC = -0.00045297
            .sTMinD = 3.2788E-06
            .sTMinE = -9.6959E-09
            .sTMinF = 1.0365E-11

        End With

        i = i + 1                 'station 26
        With tabCoefficientsNormales(i)
            ' Here 45.4333 is 45 degrees plus 26 minutes. Stations 35 and 36 share this latitude.
            .latitude = 45.4333
            .longitude = -73.05
            ' This block follows the same pattern as stations 9, 22, 34 and 35: tMaxA near -20 and
            ' a positive tMaxB.
            .tMaxA = -20.470848
            .tMaxB = 0.24275976
            .tMaxC = 0.0013561056
            .tMaxD = -8.57267E-06
            .tMaxE = 7.882873E-09
            .tMinA = -32.41431
            .tMinB = 0.3871913
            .tMinC = -0.000692923
            .tMinD = 1.053694E-06
            .tMinE = -6.70984E-09
            ' précA here is -8.251059, and précE is -8.5536944E-10, an order of magnitude smaller
            ' than the précE of stations 9, 34 and 35.
            .précA = -8.251059
            .précB = 0.17483208
            .précC = -0.00093639275
            .précD = 1.8776927E-06
            .précE = -8.5536944E-10

            .sTMaxA = 4.0110564
            .sTMaxB = -0.099766895
            .sTMaxC = 0.0013724937
            .sTMaxD = -9.051934E-06
            .sTMaxE = 2.7681008E-08
            .sTMaxF = -3.1482043E-11

            ' sTMinA, at 8.827207, is the lowest of the five large sTMinA values. It is still
            ' about six times the 1.3 to 1.5 typical of other blocks.
            .sTMinA = 8.827207
            .sTMinB = -0.21952061
            .sTMinC = 0.0023861357
            .sTMinD = -1.2653159E-05
            .sTMinE = 3.224188E-08
            .sTMinF = -3.119582E-11

        End With

        i = i + 1                 'station 27
        With tabCoefficientsNormales(i)
            ' Here 46.5 is 46 degrees plus 30 minutes. Station 67 has the same latitude.
            .latitude = 46.5
            ' Here -71.0833 is 71 degrees plus 5 minutes.
            .longitude = -71.0833
            .tMaxA = -5.9063
            .tMaxB = -0.19983
            .tMaxC = 0.0054743
            .tMaxD = -2.464E-05
            .tMaxE = 3.0501E-08
            .tMinA = -17.371
            .tMinB = -0.13294
            .tMinC = 0.0044538
            .tMinD = -1.9916E-05
            .tMinE = 2.3957E-08
            .précA = 2.8517
            .précB = -0.032918
            .précC = 0.00046213
            .précD = -1.8149E-06
            .précE = 2.1728E-09

            .sTMaxA = 1.4227
            .sTMaxB = -0.0075938
            .sTMaxC = 4.9649E-05
            .sTMaxD = -2.7731E-07
            .sTMaxE = 8.2621E-10
            .sTMaxF = -8.0037E-13

            .sTMinA = 1.3467
            .sTMinB = 0.015498
            .sTMinC = -0.00041147
            .sTMinD = 2.9693E-06
            .sTMinE = -8.7929E-09
            .sTMinF = 9.4353E-12

        End With

        i = i + 1                 'station 28
        With tabCoefficientsNormales(i)
            ' Here 46.5667 is 46 degrees plus 34 minutes.
            .latitude = 46.5667
            ' Here -72.75 is 72 degrees plus 45 minutes.
            .longitude = -72.75
            .tMaxA = -6.9151
            .tMaxB = -0.1598
            .tMaxC = 0.0051719
            .tMaxD = -2.3773E-05
            .tMaxE = 2.9608E-08
            .tMinA = -18.103
            .tMinB = -0.096845
            .tMinC = 0.0041552
            .tMinD = -1.8898E-05
            .tMinE = 2.2704E-08
            .précA = 2.3984
            .précB = -0.017448
            .précC = 0.00029442
            .précD = -1.2084E-06
            .précE = 1.4792E-09

            .sTMaxA = 1.2942
            .sTMaxB = -0.0072391
            .sTMaxC = 5.9046E-05
            .sTMaxD = -3.3859E-07
            .sTMaxE = 9.1087E-10
            .sTMaxF = -7.8701E-13

            .sTMinA = 1.3075
            .sTMinB = 0.01916
            .sTMinC = -0.00049335
            .sTMinD = 3.5357E-06
            .sTMinE = -1.0404E-08
            .sTMinF = 1.1086E-11

        End With

        i = i + 1                 'station 29
        With tabCoefficientsNormales(i)
            ' Here 45.6167 is 45 degrees plus 37 minutes. Station 33 shares it at -72.9667, which
            ' is 3.5 degrees of longitude, or about 3.5 × 111 × cos 45.6° ≈ 270 km, further east.
            .latitude = 45.6167
            ' Here -76.4667 is 76 degrees plus 28 minutes.
            .longitude = -76.4667
            .tMaxA = -6.5658
            .tMaxB = -0.17
            .tMaxC = 0.0053122
            .tMaxD = -2.426E-05
            .tMaxE = 3.0076E-08
            .tMinA = -18.01
            .tMinB = -0.096407
            .tMinC = 0.0041093
            .tMinD = -1.8872E-05
            .tMinE = 2.299E-08
            .précA = 2.1743
            .précB = -0.0051202
            .précC = 9.0798E-05
            .précD = -3.2259E-07
            .précE = 3.1926E-10

            .sTMaxA = 1.3584
            .sTMaxB = -0.0055551
            .sTMaxC = 5.3284E-05
            .sTMaxD = -4.5935E-07
            .sTMaxE = 1.6545E-09
            .sTMaxF = -1.8933E-12

            .sTMinA = 1.4848
            .sTMinB = 0.01477
            .sTMinC = -0.00042919
            .sTMinD = 3.162E-06
            .sTMinE = -9.4348E-09
            .sTMinF = 1.0152E-11

        End With

        i = i + 1                 'station 30
        With tabCoefficientsNormales(i)
            ' Here 46.7167 is 46 degrees plus 43 minutes.
            .latitude = 46.7167
            .longitude = -72.0833
            .tMaxA = -7.0643
            .tMaxB = -0.16868
            .tMaxC = 0.0052866
            .tMaxD = -2.4193E-05
            .tMaxE = 3.0071E-08
            ' tMinA is -19.431 here. This is the lowest value in this stretch of the table, but
            ' still above the -23 to -26 of stations 0, 21 and 24.
            .tMinA = -19.431
            .tMinB = -0.096155
            .tMinC = 0.0041937
            .tMinD = -1.9146E-05
            .tMinE = 2.3114E-08
            .précA = 2.3957
            .précB = -0.028519
            .précC = 0.00047715
            .précD = -1.9593E-06
            .précE = 2.3795E-09

            .sTMaxA = 1.3184
            .sTMaxB = -0.0081523
            .sTMaxC = 6.8554E-05
            .sTMaxD = -3.6983E-07
            .sTMaxE = 9.078E-10
            .sTMaxF = -6.828E-13

            .sTMinA = 1.377
            .sTMinB = 0.023767
            .sTMinC = -0.00058595
            .sTMinD = 4.1953E-06
            .sTMinE = -1.2382E-08
            .sTMinF = 1.321E-11

        End With

        i = i + 1                 'station 31
        With tabCoefficientsNormales(i)
            ' Here 45.1333 is 45 degrees plus 8 minutes.
            .latitude = 45.1333
            ' Here -75.35 is 75 degrees plus 21 minutes.
            .longitude = -75.35
            .tMaxA = -4.0552
            .tMaxB = -0.19406
            .tMaxC = 0.0053567
            .tMaxD = -2.4087E-05
            .tMaxE = 2.9774E-08
            .tMinA = -14.377
            .tMinB = -0.13623
            .tMinC = 0.0044566
            .tMinD = -2.0064E-05
            .tMinE = 2.4448E-08
            .précA = 2.1887
            .précB = -0.0034682
            .précC = 8.2415E-05
            .précD = -2.8326E-07
            .précE = 2.5445E-10

            .sTMaxA = 1.3904
            .sTMaxB = -0.0058966
            .sTMaxC = 4.9728E-05
            .sTMaxD = -4.756E-07
            .sTMaxE = 1.8932E-09
            .sTMaxF = -2.3426E-12

            .sTMinA = 1.4175
            .sTMinB = 0.011471
            .sTMinC = -0.00038445
            .sTMinD = 2.9453E-06
            .sTMinE = -8.9761E-09
            .sTMinF = 9.7683E-12

        End With

        i = i + 1                 'station 32
        With tabCoefficientsNormales(i)
            ' Here 46.7333 is 46 degrees plus 44 minutes.
            .latitude = 46.7333
            ' Here -71.5 is 71 degrees plus 30 minutes.
            .longitude = -71.5
            .tMaxA = -6.5907917
            .tMaxB = -0.20236681
            .tMaxC = 0.0055554616
            .tMaxD = -2.5028838E-05
            .tMaxE = 3.1018736E-08
            .tMinA = -16.404816
            .tMinB = -0.12299228
            .tMinC = 0.004249184
            .tMinD = -1.8991968E-05
            .tMinE = 2.2758043E-08
            ' précA is 3.367784 here. That is higher than every précA in stations 0 to 31 (the
            ' next highest is station 25's 3.1391), though several later blocks go above 4.
            .précA = 3.367784
            .précB = -0.034129772
            .précC = 0.00045464712
            .précD = -1.837309E-06
            .précE = 2.3494262E-09

            .sTMaxA = 1.4540335
            .sTMaxB = -0.009251246
            .sTMaxC = 7.134417E-05
            .sTMaxD = -3.2128435E-07
            .sTMaxE = 6.327219E-10
            .sTMaxF = -3.0324734E-13

            .sTMinA = 1.3101007
            .sTMinB = 0.022160184
            .sTMinC = -0.00053860876
            .sTMinD = 3.855095E-06
            .sTMinE = -1.1374015E-08
            .sTMinF = 1.2112204E-11

        End With

        i = i + 1                 'station 33
        With tabCoefficientsNormales(i)
            .latitude = 45.6167
            ' Here -72.9667 is 72 degrees plus 58 minutes.
            .longitude = -72.9667
            .tMaxA = -4.8187
            .tMaxB = -0.18456
            .tMaxC = 0.0053674
            .tMaxD = -2.4378E-05
            .tMaxE = 3.031E-08
            .tMinA = -15.099
            .tMinB = -0.11609
            .tMinC = 0.0043086
            .tMinD = -1.9579E-05
            .tMinE = 2.3793E-08
            .précA = 2.6368
            .précB = -0.015475
            .précC = 0.00023328
            .précD = -9.2864E-07
            .précE = 1.143E-09

            .sTMaxA = 1.4232
            .sTMaxB = -0.0080201
            .sTMaxC = 7.2187E-05
            .sTMaxD = -5.355E-07
            .sTMaxE = 1.8285E-09
            .sTMaxF = -2.0598E-12

            .sTMinA = 1.4961
            .sTMinB = 0.0099832
            .sTMinC = -0.00036217
            .sTMinD = 2.7921E-06
            .sTMinE = -8.5236E-09
            .sTMinF = 9.3042E-12

        End With

        i = i + 1                 'station 34
        With tabCoefficientsNormales(i)
            ' Here 45.5333 is 45 degrees plus 32 minutes.
            .latitude = 45.5333
            ' -74 is an Integer literal and widens with no loss.
            .longitude = -74
            ' This block has the same shape as station 9. Compare it with its own source values,
            ' not with the blocks around it.
            .tMaxA = -18.248375
            .tMaxB = 0.16090725
            .tMaxC = 0.0021488704
            .tMaxD = -1.1563149E-05
            .tMaxE = 1.173171E-08
            .tMinA = -32.640244
            .tMinB = 0.37655532
            .tMinC = -0.0005237399
            .tMinD = 5.688924E-07
            .tMinE = -6.6188273E-09
            .précA = -10.294592
            .précB = 0.24617904
            .précC = -0.0017725208
            .précD = 5.7626994E-06
            .précE = -7.1121184E-09

            .sTMaxA = 4.760677
            .sTMaxB = -0.12534954
            .sTMaxC = 0.0016988099
            .sTMaxD = -1.1032334E-05
            .sTMaxE = 3.3450675E-08
            .sTMaxF = -3.796561E-11

            ' sTMinA is 11.227357 here, second only to station 22's 13.462086.
            .sTMinA = 11.227357
            .sTMinB = -0.30338722
            .sTMinC = 0.0034679968
            .sTMinD = -1.936854E-05
            .sTMinE = 5.248086E-08
            .sTMinF = -5.501661E-11

        End With

        i = i + 1                 'station 35
        With tabCoefficientsNormales(i)
            .latitude = 45.4333
            .longitude = -72.8833
            ' This block has the same shape as station 9, with tMaxA near -22.8 and sTMinA near
            ' 9.8.
            .tMaxA = -22.81412
            .tMaxB = 0.31092808
            .tMaxC = 0.00066200196
            .tMaxD = -5.7419456E-06
            .tMaxE = 3.895187E-09
            .tMinA = -30.440355
            .tMinB = 0.33157036
            ' tMinC is negative and very small here (-2.6778125E-05), and tMinD and tMinE are
            ' negative too. The minimum set of this block therefore has three negative terms in a
            ' row, from C to E.
            .tMinC = -2.6778125E-05
            .tMinD = -1.6382457E-06
            .tMinE = -3.1466738E-09
            .précA = -11.26199
            .précB = 0.2706395
            .précC = -0.0019996956
            .précD = 6.8222075E-06
            .précE = -8.8566585E-09

            .sTMaxA = 4.3571434
            .sTMaxB = -0.10418836
            .sTMaxC = 0.0014006661
            .sTMaxD = -9.160465E-06
            .sTMaxE = 2.7914886E-08
            .sTMaxF = -3.1643452E-11

            .sTMinA = 9.798501
            .sTMinB = -0.2532207
            .sTMinC = 0.0028472457
            .sTMinD = -1.5638592E-05
            .sTMinE = 4.1409265E-08
            .sTMinF = -4.197142E-11

        End With

        i = i + 1                 'station 36
        With tabCoefficientsNormales(i)
            .latitude = 45.4333
            ' Here -73.9333 is 73 degrees plus 56 minutes.
            .longitude = -73.9333
            .tMaxA = -4.7301
            .tMaxB = -0.18364
            .tMaxC = 0.005313
            .tMaxD = -2.403E-05
            .tMaxE = 2.9718E-08
            .tMinA = -14.373
            .tMinB = -0.12882
            .tMinC = 0.0043736
            .tMinD = -1.9668E-05
            .tMinE = 2.3781E-08
            .précA = 2.1628
            .précB = -0.0065267
            .précC = 0.00010577
            .précD = -3.3101E-07
            .précE = 2.6655E-10

            .sTMaxA = 1.3149
            .sTMaxB = -0.0043658
            .sTMaxC = 1.4681E-05
            .sTMaxD = -1.2303E-07
            .sTMaxE = 5.3509E-10
            .sTMaxF = -6.1372E-13

            .sTMinA = 1.3225
            .sTMinB = 0.012718
            .sTMinC = -0.00039601
            .sTMinD = 3.0224E-06
            .sTMinE = -9.2471E-09
            .sTMinF = 1.011E-11

        End With

        i = i + 1                 'station 37
        With tabCoefficientsNormales(i)
            .latitude = 45.1667
            ' Here -73.6833 is 73 degrees plus 41 minutes.
            .longitude = -73.6833
            .tMaxA = -4.2915
            .tMaxB = -0.17815
            .tMaxC = 0.0051987
            .tMaxD = -2.3578E-05
            .tMaxE = 2.9252E-08
            .tMinA = -14.711
            .tMinB = -0.11639
            .tMinC = 0.0041735
            .tMinD = -1.8965E-05
            .tMinE = 2.3136E-08
            .précA = 0.58522
            ' précB is positive here (0.010115). précE, at -2.9665E-12, is about a thousand times
            ' smaller than the E-09 of most blocks and negative.
            .précB = 0.010115
            .précC = 6.9895E-05
            .précD = -2.6127E-07
            .précE = -2.9665E-12

            .sTMaxA = 1.3792
            .sTMaxB = -0.0041258
            .sTMaxC = 2.6513E-05
            .sTMaxD = -3.5268E-07
            .sTMaxE = 1.6077E-09
            .sTMaxF = -2.1013E-12

            .sTMinA = 1.5532
            .sTMinB = 0.0066533
            .sTMinC = -0.00028499
            .sTMinD = 2.219E-06
            .sTMinE = -6.8083E-09
            .sTMinF = 7.4955E-12

        End With

        i = i + 1                 'station 38
        With tabCoefficientsNormales(i)
            ' Here 45.2167 is 45 degrees plus 13 minutes.
            .latitude = 45.2167
            ' Here -73.85 is 73 degrees plus 51 minutes.
            .longitude = -73.85
            .tMaxA = -4.475947
            .tMaxB = -0.19752543
            .tMaxC = 0.0054715597
            .tMaxD = -2.4621657E-05
            .tMaxE = 3.0444127E-08
            .tMinA = -14.804818
            .tMinB = -0.12530538
            .tMinC = 0.00435941
            .tMinD = -1.9756604E-05
            .tMinE = 2.4103935E-08
            .précA = 2.0320792
            .précB = -0.003345637
            .précC = 0.00010604359
            .précD = -3.8033394E-07
            .précE = 3.2830466E-10

            .sTMaxA = 1.4314053
            .sTMaxB = -0.006457926
            .sTMaxC = 5.7202436E-05
            .sTMaxD = -5.0452155E-07
            .sTMaxE = 1.906589E-09
            .sTMaxF = -2.2852922E-12

            .sTMinA = 1.4377961
            .sTMinB = 0.011525945
            .sTMinC = -0.00037972294
            .sTMinD = 2.8842048E-06
            .sTMinE = -8.734222E-09
            .sTMinF = 9.4652315E-12

        End With

        i = i + 1                 'station 39
        With tabCoefficientsNormales(i)
            ' Here 48.15 is 48 degrees plus 9 minutes.
            .latitude = 48.15
            ' Here -69.1167 is 69 degrees plus 7 minutes.
            .longitude = -69.1167
            .tMaxA = -6.5725
            .tMaxB = -0.20734
            .tMaxC = 0.0053593
            .tMaxD = -2.3867E-05
            .tMaxE = 2.9403E-08
            .tMinA = -15.443
            .tMinB = -0.11054
            .tMinC = 0.0038381
            .tMinD = -1.7033E-05
            .tMinE = 2.0211E-08
            .précA = 2.578
            .précB = -0.009646
            .précC = 0.0001367
            .précD = -5.2076E-07
            .précE = 6.0967E-10

            .sTMaxA = 1.3259
            .sTMaxB = -0.0066424
            .sTMaxC = 1.2514E-05
            .sTMaxD = 1.7538E-07
            .sTMaxE = -1.0255E-09
            .sTMaxF = 1.594E-12

            .sTMinA = 1.0512
            .sTMinB = 0.013493
            .sTMinC = -0.00035692
            .sTMinD = 2.6812E-06
            .sTMinE = -8.2671E-09
            .sTMinF = 9.1561E-12

        End With

        i = i + 1                 'station 40
        With tabCoefficientsNormales(i)
            ' Here 45.2833 is 45 degrees plus 17 minutes.
            .latitude = 45.2833
            ' Here -74.1 is 74 degrees plus 6 minutes, written with a single decimal because 6
            ' minutes is exactly 0.1 degree.
            .longitude = -74.1
            .tMaxA = -4.691887
            .tMaxB = -0.19070324
            .tMaxC = 0.005399069
            .tMaxD = -2.4380408E-05
            .tMaxE = 3.019884E-08
            .tMinA = -13.721553
            .tMinB = -0.14475667
            .tMinC = 0.0045302566
            .tMinD = -2.0254782E-05
            .tMinE = 2.4553357E-08
            .précA = 2.2460387
            .précB = -0.010270093
            .précC = 0.00015136752
            .précD = -5.0637294E-07
            .précE = 4.576356E-10

            .sTMaxA = 1.3890723
            .sTMaxB = -0.0067271437
            .sTMaxC = 6.0181897E-05
            .sTMaxD = -4.9510675E-07
            .sTMaxE = 1.7977455E-09
            .sTMaxF = -2.0995705E-12

            .sTMinA = 1.3276693
            .sTMinB = 0.010838311
            .sTMinC = -0.00035083527
            .sTMinD = 2.6495004E-06
            .sTMinE = -7.9960545E-09
            .sTMinF = 8.6481985E-12

        End With

        i = i + 1                 'station 41
        With tabCoefficientsNormales(i)
            ' Here 45.7667 is 45 degrees plus 46 minutes. Station 87 has the same latitude.
            .latitude = 45.7667
            .longitude = -73.3667
            .tMaxA = -5.1279
            .tMaxB = -0.18873
            .tMaxC = 0.0054059
            .tMaxD = -2.4416E-05
            .tMaxE = 3.0191E-08
            .tMinA = -14.931
            .tMinB = -0.12689
            .tMinC = 0.0043677
            .tMinD = -1.9691E-05
            .tMinE = 2.387E-08
            .précA = 2.41
            .précB = -0.014468
            .précC = 0.00022938
            .précD = -9.0288E-07
            .précE = 1.0658E-09

            .sTMaxA = 1.3656
            .sTMaxB = -0.0096995
            .sTMaxC = 0.00010425
            .sTMaxD = -7.2014E-07
            .sTMaxE = 2.2576E-09
            .sTMaxF = -2.4136E-12

            .sTMinA = 1.344
            .sTMinB = 0.010357
            .sTMinC = -0.00035438
            .sTMinD = 2.7231E-06
            .sTMinE = -8.3019E-09
            .sTMinF = 9.0369E-12

        End With

        i = i + 1                 'station 42
        With tabCoefficientsNormales(i)
            ' Here 44.15 is 44 degrees plus 9 minutes.
            .latitude = 44.15
            ' Here -77.4 is 77 degrees plus 24 minutes.
            .longitude = -77.4
            .tMaxA = -1.4424562
            .tMaxB = -0.21071152
            .tMaxC = 0.0052992064
            .tMaxD = -2.3597693E-05
            .tMaxE = 2.917376E-08
            .tMinA = -10.899405
            .tMinB = -0.16573502
            .tMinC = 0.0045585805
            .tMinD = -2.016424E-05
            .tMinE = 2.449659E-08
            ' précB is positive (0.01909267) and précC negative here, the reverse of most earlier
            ' blocks. Many blocks from here on share this, so each sign must be copied as written.
            .précA = 1.8570353
            .précB = 0.01909267
            .précC = -0.00023372003
            .précD = 1.0131528E-06
            .précE = -1.3687314E-09

            .sTMaxA = 1.2113894
            .sTMaxB = -0.0065338532
            .sTMaxC = 7.030004E-05
            .sTMaxD = -5.603889E-07
            .sTMaxE = 1.909104E-09
            .sTMaxF = -2.1293737E-12

            .sTMinA = 1.3232322
            .sTMinB = 0.010507076
            .sTMinC = -0.0003621428
            .sTMinD = 2.8135855E-06
            .sTMinE = -8.646656E-09
            .sTMinF = 9.450067E-12

        End With

        i = i + 1                 'station 43
        With tabCoefficientsNormales(i)
            ' Here 44.0333 is 44 degrees plus 2 minutes.
            .latitude = 44.0333
            ' Here -79.6 is 79 degrees plus 36 minutes.
            .longitude = -79.6
            .tMaxA = -1.781869
            .tMaxB = -0.22876103
            .tMaxC = 0.0055914456
            .tMaxD = -2.496166E-05
            .tMaxE = 3.113251E-08
            .tMinA = -10.542297
            .tMinB = -0.16237687
            .tMinC = 0.004292812
            .tMinD = -1.9109857E-05
            .tMinE = 2.3581094E-08
            .précA = 1.7655936
            .précB = -0.013870698
            .précC = 0.00024008266
            .précD = -9.1755686E-07
            .précE = 9.814931E-10

            .sTMaxA = 1.2216128
            .sTMaxB = -0.0020686828
            .sTMaxC = 9.2008275E-05
            .sTMaxD = -1.142114E-06
            .sTMaxE = 4.3508415E-09
            .sTMaxF = -5.365271E-12

            .sTMinA = 1.5440518
            .sTMinB = 0.010214476
            .sTMinC = -0.0003491683
            .sTMinD = 2.7339572E-06
            .sTMinE = -8.467069E-09
            .sTMinF = 9.287223E-12

        End With

        i = i + 1                 'station 44
        With tabCoefficientsNormales(i)
            ' Here 43.1333 is 43 degrees plus 8 minutes. Station 64 has the same latitude.
            .latitude = 43.1333
            .longitude = -80.2333
            ' tMaxA is -0.22354712 here, close to zero, where earlier blocks have about -4 to -11.
            ' The size of A alone does not place a block in the table.
            .tMaxA = -0.22354712
            .tMaxB = -0.22448774
            .tMaxC = 0.0054044737
            .tMaxD = -2.3941153E-05
            .tMaxE = 2.9598036E-08
            .tMinA = -8.033398
            .tMinB = -0.20877483
            .tMinC = 0.004757841
            .tMinD = -2.0826861E-05
            .tMinE = 2.5689959E-08
            .précA = 1.7848711
            .précB = 0.0001495391
            .précC = 7.609815E-05
            .précD = -3.6195684E-07
            .précE = 4.5155707E-10

            ' sTMaxA is 0.9813957 here, below 1. Every sTMaxA in the earlier blocks is above 1.
            .sTMaxA = 0.9813957
            .sTMaxB = -0.0016020095
            .sTMaxC = 0.00010138794
            .sTMaxD = -1.2095998E-06
            .sTMaxE = 4.67057E-09
            .sTMaxF = -5.7356953E-12

            .sTMinA = 1.1195562
            .sTMinB = 0.01007793
            .sTMinC = -0.0002857419
            .sTMinD = 2.1108513E-06
            .sTMinE = -6.2777823E-09
            .sTMinF = 6.6709676E-12

        End With

        i = i + 1                 'station 45
        With tabCoefficientsNormales(i)
            ' Here 42.3833 is 42 degrees plus 23 minutes.
            .latitude = 42.3833
            ' Here -82.2 is 82 degrees plus 12 minutes (0.2 × 60), the westernmost position in the
            ' table.
            .longitude = -82.2
            .tMaxA = -0.03746751
            .tMaxB = -0.198116
            .tMaxC = 0.0051116995
            .tMaxD = -2.2855775E-05
            .tMaxE = 2.8306697E-08
            .tMinA = -6.5056076
            .tMinB = -0.20271605
            .tMinC = 0.0046232296
            .tMinD = -2.00651E-05
            .tMinE = 2.4434074E-08
            .précA = 1.837569
            .précB = -0.009019793
            .précC = 0.00022156372
            .précD = -9.925936E-07
            .précE = 1.2686753E-09

            .sTMaxA = 1.1256118
            .sTMaxB = -0.0012324862
            .sTMaxC = 0.00010486738
            .sTMaxD = -1.3311004E-06
            .sTMaxE = 5.2460316E-09
            .sTMaxF = -6.49439E-12

            .sTMinA = 1.2888066
            .sTMinB = 0.005388798
            .sTMinC = -0.00019746764
            .sTMinD = 1.4861193E-06
            .sTMinE = -4.436442E-09
            .sTMinF = 4.7672374E-12

        End With

        i = i + 1                 'station 46
        With tabCoefficientsNormales(i)
            ' Here 45.0167 is 45 degrees plus 1 minute.
            .latitude = 45.0167
            ' Here -74.75 is 74 degrees plus 45 minutes.
            .longitude = -74.75
            .tMaxA = -4.29358
            .tMaxB = -0.17499715
            .tMaxC = 0.0051842546
            .tMaxD = -2.3501772E-05
            .tMaxE = 2.908261E-08
            .tMinA = -13.107879
            .tMinB = -0.13318045
            .tMinC = 0.004332982
            .tMinD = -1.9427878E-05
            .tMinE = 2.353005E-08
            .précA = 2.2679272
            .précB = -0.0075880596
            .précC = 0.00013649809
            .précD = -4.9634025E-07
            .précE = 5.0923643E-10

            .sTMaxA = 1.4073064
            .sTMaxB = -0.005232807
            .sTMaxC = 3.9073846E-05
            .sTMaxD = -4.1407313E-07
            .sTMaxE = 1.7251534E-09
            .sTMaxF = -2.1580413E-12

            .sTMinA = 1.3565705
            .sTMinB = 0.009429614
            .sTMinC = -0.00031248687
            .sTMinD = 2.3322038E-06
            .sTMinE = -6.96001E-09
            .sTMinF = 7.480368E-12

        End With

        i = i + 1                 'station 47
        With tabCoefficientsNormales(i)
            ' Here 42.8667 is 42 degrees plus 52 minutes.
            .latitude = 42.8667
            ' Here -80.55 is 80 degrees plus 33 minutes.
            .longitude = -80.55
            .tMaxA = -0.48985225
            .tMaxB = -0.22095461
            .tMaxC = 0.0054213875
            .tMaxD = -2.4149964E-05
            .tMaxE = 2.9991575E-08
            .tMinA = -7.952262
            .tMinB = -0.1985521
            .tMinC = 0.004519003
            .tMinD = -1.960929E-05
            .tMinE = 2.3901668E-08
            .précA = 1.9333541
            .précB = 0.011770364
            .précC = -8.060615E-05
            .précD = 2.7833255E-07
            .précE = -3.3741904E-10

            .sTMaxA = 1.0341529
            .sTMaxB = -0.0025210173
            .sTMaxC = 0.00011605014
            .sTMaxD = -1.3379306E-06
            .sTMaxE = 5.1124767E-09
            .sTMaxF = -6.2348997E-12

            .sTMinA = 1.1711301
            .sTMinB = 0.009249284
            .sTMinC = -0.00025729815
            .sTMinD = 1.8737152E-06
            .sTMinE = -5.507386E-09
            .sTMinF = 5.8008793E-12

        End With

        i = i + 1                 'station 48
        With tabCoefficientsNormales(i)
            ' Here 43.35 is 43 degrees plus 21 minutes.
            .latitude = 43.35
            .longitude = -81.4833
            .tMaxA = -1.2375716
            .tMaxB = -0.22311547
            .tMaxC = 0.0053967177
            .tMaxD = -2.3926916E-05
            .tMaxE = 2.9610495E-08
            .tMinA = -8.63741
            .tMinB = -0.20529024
            .tMinC = 0.0046888394
            .tMinD = -2.0407566E-05
            .tMinE = 2.4994224E-08
            .précA = 2.7272189
            .précB = -0.013021471
            .précC = 9.9084784E-05
            .précD = -1.4101556E-07
            ' précE here is -8.464234E-11, negative and one exponent step below the E-10 of the
            ' blocks around it.
            .précE = -8.464234E-11

            .sTMaxA = 0.95642835
            .sTMaxB = -0.0024303284
            .sTMaxC = 0.00013969257
            .sTMaxD = -1.5480324E-06
            .sTMaxE = 5.814617E-09
            .sTMaxF = -7.0841688E-12

            .sTMinA = 1.0518994
            .sTMinB = 0.011702709
            .sTMinC = -0.00028077528
            .sTMinD = 1.9825368E-06
            .sTMinE = -5.821668E-09
            .sTMinF = 6.197916E-12

        End With

        i = i + 1                 'station 49
        With tabCoefficientsNormales(i)
            ' Here 43.2833 is 43 degrees plus 17 minutes.
            .latitude = 43.2833
            .longitude = -79.8833
            ' tMaxA is positive here (0.8536815), the first positive tMaxA in the table. Many
            ' later blocks have one too, so a positive A does not by itself set a block apart.
            .tMaxA = 0.8536815
            .tMaxB = -0.24289088
            .tMaxC = 0.0054741865
            .tMaxD = -2.3954866E-05
            .tMaxE = 2.9471773E-08
            .tMinA = -6.96166
            .tMinB = -0.21493042
            .tMinC = 0.004757343
            .tMinD = -2.0540529E-05
            .tMinE = 2.4990642E-08
            .précA = 1.7558444
            .précB = 0.010297369
            .précC = -5.6531237E-05
            .précD = 1.6152087E-07
            .précE = -1.9071024E-10

            .sTMaxA = 1.0405118
            .sTMaxB = -0.003940898
            .sTMaxC = 0.00010398222
            .sTMaxD = -1.0014134E-06
            .sTMaxE = 3.543738E-09
            .sTMaxF = -4.1365193E-12

            .sTMinA = 1.1036555
            .sTMinB = 0.00842413
            .sTMinC = -0.0002655184
            .sTMinD = 2.0088805E-06
            .sTMinE = -6.0458167E-09
            .sTMinF = 6.4754846E-12

        End With

        i = i + 1                 'station 50
        With tabCoefficientsNormales(i)
            ' Here 42.0333 is 42 degrees plus 2 minutes, the lowest latitude in the table.
            .latitude = 42.0333
            ' Here -82.9 is 82 degrees plus 54 minutes. It is the most negative longitude in the
            ' table, so this station lies farthest west.
            .longitude = -82.9
            .tMaxA = -0.29925892
            .tMaxB = -0.1783763
            .tMaxC = 0.004845871
            .tMaxD = -2.1673079E-05
            .tMaxE = 2.6646259E-08
            .tMinA = -6.463741
            .tMinB = -0.19551843
            .tMinC = 0.0045839935
            .tMinD = -1.9966878E-05
            .tMinE = 2.4327342E-08
            .précA = 1.3648252
            .précB = 0.013403786
            .précC = -8.963157E-06
            .précD = -1.7523023E-07
            .précE = 3.2925512E-10

            .sTMaxA = 1.024705
            .sTMaxB = -0.0027263807
            .sTMaxC = 9.675171E-05
            .sTMaxD = -1.1074058E-06
            .sTMaxE = 4.254754E-09
            .sTMaxF = -5.210631E-12

            .sTMinA = 1.1724885
            .sTMinB = 0.0030709268
            .sTMinC = -0.00015576732
            .sTMinD = 1.2187817E-06
            .sTMinE = -3.652366E-09
            .sTMinF = 3.875982E-12

        End With

        i = i + 1                 'station 51
        With tabCoefficientsNormales(i)
            ' 45 is an Integer literal; the station sits on a whole degree of latitude.
            .latitude = 45
            ' Here -75.6333 is 75 degrees plus 38 minutes.
            .longitude = -75.6333
            .tMaxA = -4.5842214
            .tMaxB = -0.17511322
            .tMaxC = 0.005192767
            .tMaxD = -2.3556984E-05
            .tMaxE = 2.915448E-08
            .tMinA = -15.390162
            .tMinB = -0.10808853
            .tMinC = 0.004127194
            .tMinD = -1.8826868E-05
            .tMinE = 2.2939968E-08
            .précA = 1.9423047
            .précB = 0.0037889692
            .précC = 2.8946542E-05
            .précD = -1.6454494E-07
            .précE = 1.9499331E-10

            .sTMaxA = 1.3739415
            .sTMaxB = -0.0062761023
            .sTMaxC = 6.664499E-05
            .sTMaxD = -5.9341147E-07
            .sTMaxE = 2.1911193E-09
            .sTMaxF = -2.5969994E-12

            .sTMinA = 1.4885664
            .sTMinB = 0.012926117
            .sTMinC = -0.00040955612
            .sTMinD = 3.0946799E-06
            .sTMinE = -9.339816E-09
            .sTMinF = 1.0085239E-11

        End With

        i = i + 1                 'station 52
        With tabCoefficientsNormales(i)
            ' Here 44.2167 is 44 degrees plus 13 minutes.
            .latitude = 44.2167
            ' Here -76.6 is 76 degrees plus 36 minutes.
            .longitude = -76.6
            .tMaxA = -1.701793
            .tMaxB = -0.20944299
            .tMaxC = 0.0050211255
            .tMaxD = -2.1909229E-05
            .tMaxE = 2.6608319E-08
            .tMinA = -11.184285
            .tMinB = -0.17917171
            .tMinC = 0.004591322
            .tMinD = -1.9979276E-05
            .tMinE = 2.3992904E-08
            .précA = 1.9317456
            .précB = 0.02274888
            .précC = -0.00029191337
            .précD = 1.3117209E-06
            .précE = -1.822827E-09

            .sTMaxA = 1.2108366
            .sTMaxB = -0.0053933756
            .sTMaxC = 3.687702E-05
            .sTMaxD = -3.07073E-07
            .sTMaxE = 1.1093768E-09
            .sTMaxF = -1.200224E-12

            .sTMinA = 1.3698837
            .sTMinB = 0.011586377
            .sTMinC = -0.00041521894
            .sTMinD = 3.228453E-06
            .sTMinE = -9.783576E-09
            .sTMinF = 1.0480429E-11

        End With

        i = i + 1                 'station 53
        With tabCoefficientsNormales(i)
            ' Here 43.0333 is 43 degrees plus 2 minutes.
            .latitude = 43.0333
            ' Here -81.15 is 81 degrees plus 9 minutes.
            .longitude = -81.15
            .tMaxA = -1.2316889
            .tMaxB = -0.20811632
            .tMaxC = 0.0052452246
            .tMaxD = -2.3340703E-05
            .tMaxE = 2.8831321E-08
            .tMinA = -8.943258
            .tMinB = -0.19567566
            .tMinC = 0.004568648
            .tMinD = -1.9956002E-05
            .tMinE = 2.4444981E-08
            .précA = 2.1542473
            .précB = 0.006591102
            .précC = -3.9801977E-05
            .précD = 1.6977177E-07
            .précE = -2.6140923E-10

            .sTMaxA = 1.0062654
            .sTMaxB = -0.0013072671
            .sTMaxC = 9.3610026E-05
            .sTMaxD = -1.190325E-06
            .sTMaxE = 4.7336752E-09
            .sTMaxF = -5.9133145E-12

            .sTMinA = 1.1584857
            .sTMinB = 0.0081359325
            .sTMinC = -0.00024657047
            .sTMinD = 1.839618E-06
            .sTMinE = -5.538864E-09
            .sTMinF = 5.9896432E-12

        End With

        i = i + 1                 'station 54
        With tabCoefficientsNormales(i)
            ' Here 46.35 is 46 degrees plus 21 minutes.
            .latitude = 46.35
            ' Here -79.4333 is 79 degrees plus 26 minutes.
            .longitude = -79.4333
            .tMaxA = -6.810909
            .tMaxB = -0.16904236
            .tMaxC = 0.005204341
            .tMaxD = -2.386063E-05
            .tMaxE = 2.979422E-08
            .tMinA = -17.519497
            .tMinB = -0.13170221
            .tMinC = 0.0044962983
            .tMinD = -2.016225E-05
            .tMinE = 2.4296837E-08
            .précA = 2.306892
            .précB = -0.017828941
            .précC = 0.0002504782
            .précD = -8.3814194E-07
            .précE = 7.6832507E-10

            .sTMaxA = 1.3456861
            .sTMaxB = -0.0061008097
            .sTMaxC = 8.070201E-05
            .sTMaxD = -7.302822E-07
            .sTMaxE = 2.621086E-09
            .sTMaxF = -3.0452585E-12

            .sTMinA = 1.4258459
            .sTMinB = 0.011902764
            .sTMinC = -0.000338361
            .sTMinD = 2.3801013E-06
            .sTMinE = -6.858208E-09
            .sTMinF = 7.2523185E-12

        End With

        i = i + 1                 'station 55
        With tabCoefficientsNormales(i)
            ' Here 45.3833 is 45 degrees plus 23 minutes.
            .latitude = 45.3833
            ' Here -75.7167 is 75 degrees plus 43 minutes. Station 51, at (45, -75.6333), lies 23
            ' minutes further south and 5 minutes further east.
            .longitude = -75.7167
            ' This block goes back to five significant digits after several blocks with seven or
            ' eight. The precision of the literals varies block by block and says nothing about
            ' their order.
            .tMaxA = -5.6112
            .tMaxB = -0.17021
            .tMaxC = 0.0052522
            .tMaxD = -2.3933E-05
            .tMaxE = 2.9647E-08
            .tMinA = -14.923
            .tMinB = -0.12504
            .tMinC = 0.0043875
            .tMinD = -1.9874E-05
            .tMinE = 2.4202E-08
            .précA = 1.9341
            .précB = -0.0093398
            .précC = 0.00019663
            .précD = -8.1479E-07
            .précE = 9.6821E-10

            .sTMaxA = 1.3465
            .sTMaxB = -0.0060032
            .sTMaxC = 5.2803E-05
            .sTMaxD = -4.3006E-07
            .sTMaxE = 1.5322E-09
            .sTMaxF = -1.7392E-12

            .sTMinA = 1.3421
            .sTMinB = 0.010885
            .sTMinC = -0.00033628
            .sTMinD = 2.4784E-06
            .sTMinE = -7.3748E-09
            .sTMinF = 7.9351E-12

        End With

        i = i + 1                 'station 56
        With tabCoefficientsNormales(i)
            ' Here 44.2333 is 44 degrees plus 14 minutes.
            .latitude = 44.2333
            ' Here -78.35 is 78 degrees plus 21 minutes.
            .longitude = -78.35
            .tMaxA = -2.6142416
            .tMaxB = -0.19251128
            .tMaxC = 0.005191295
            .tMaxD = -2.3315088E-05
            .tMaxE = 2.88511E-08
            .tMinA = -14.265131
            .tMinB = -0.1212062
            .tMinC = 0.0040807505
            .tMinD = -1.8657054E-05
            .tMinE = 2.3136352E-08
            .précA = 1.5870832
            .précB = 0.011041689
            .précC = -7.892301E-05
            .précD = 3.1252648E-07
            .précE = -4.6230286E-10

            .sTMaxA = 1.1395897
            .sTMaxB = -0.0024939144
            .sTMaxC = 4.7821715E-05
            .sTMaxD = -6.1185045E-07
            .sTMaxE = 2.5038085E-09
            .sTMaxF = -3.1320062E-12

            .sTMinA = 1.4340475
            .sTMinB = 0.014999172
            .sTMinC = -0.0004684938
            .sTMinD = 3.6170693E-06
            .sTMinE = -1.1127778E-08
            .sTMinF = 1.2156528E-11

        End With

        i = i + 1                 'station 57
        With tabCoefficientsNormales(i)
            ' Here 42.45 is 42 degrees plus 27 minutes.
            .latitude = 42.45
            ' Here -81.8833 is 81 degrees plus 53 minutes.
            .longitude = -81.8833
            .tMaxA = -0.26236856
            .tMaxB = -0.20015812
            .tMaxC = 0.0050781905
            .tMaxD = -2.2509841E-05
            .tMaxE = 2.7644747E-08
            .tMinA = -7.2238865
            .tMinB = -0.18696195
            .tMinC = 0.0044323187
            .tMinD = -1.9285537E-05
            .tMinE = 2.343772E-08
            .précA = 1.7670639
            .précB = -0.00036489716
            .précC = 0.00012527179
            .précD = -6.6654627E-07
            .précE = 9.484129E-10

            .sTMaxA = 1.0523539
            .sTMaxB = -0.003529617
            .sTMaxC = 0.0001082529
            .sTMaxD = -1.1536342E-06
            .sTMaxE = 4.303999E-09
            .sTMaxF = -5.188848E-12

            .sTMinA = 1.1976264
            .sTMinB = 0.004163094
            .sTMinC = -0.00017969873
            .sTMinD = 1.414237E-06
            .sTMinE = -4.27166E-09
            .sTMinF = 4.5404626E-12

        End With

        i = i + 1                 'station 58
        With tabCoefficientsNormales(i)
            ' 43 is an Integer literal and widens with no loss.
            .latitude = 43
            ' Here -82.3 is 82 degrees plus 18 minutes.
            .longitude = -82.3
            .tMaxA = -0.47400543
            .tMaxB = -0.19661418
            .tMaxC = 0.0049174842
            .tMaxD = -2.1584237E-05
            .tMaxE = 2.6211076E-08
            .tMinA = -7.4413376
            .tMinB = -0.19391823
            .tMinC = 0.0044079465
            .tMinD = -1.897472E-05
            .tMinE = 2.2876957E-08
            .précA = 1.4073222
            .précB = 0.007952371
            .précC = 2.2688495E-05
            .précD = -2.0607418E-07
            .précE = 2.719563E-10

            .sTMaxA = 0.9929672
            .sTMaxB = -0.004619567
            .sTMaxC = 0.00018863953
            .sTMaxD = -1.8455593E-06
            .sTMaxE = 6.4754837E-09
            .sTMaxF = -7.540686E-12

            .sTMinA = 1.0400625
            .sTMinB = 0.010611801
            .sTMinC = -0.0002798495
            .sTMinD = 2.0259474E-06
            .sTMinE = -5.956819E-09
            .sTMinF = 6.280534E-12

        End With

        i = i + 1                 'station 59
        With tabCoefficientsNormales(i)
            ' Here 42.7667 is 42 degrees plus 46 minutes.
            .latitude = 42.7667
            ' Here -81.2167 is 81 degrees plus 13 minutes.
            .longitude = -81.2167
            .tMaxA = -0.526523
            .tMaxB = -0.19406019
            .tMaxC = 0.005007441
            .tMaxD = -2.2290298E-05
            .tMaxE = 2.7453918E-08
            .tMinA = -8.149277
            .tMinB = -0.19049536
            .tMinC = 0.0044646584
            .tMinD = -1.9437657E-05
            .tMinE = 2.3707987E-08
            .précA = 2.359333
            .précB = 0.0016774572
            .précC = 2.2438458E-05
            .précD = -1.1960346E-07
            .précE = 1.6613706E-10

            .sTMaxA = 0.98617506
            .sTMaxB = -0.0015271545
            .sTMaxC = 9.076216E-05
            .sTMaxD = -1.142406E-06
            .sTMaxE = 4.5261372E-09
            .sTMaxF = -5.633195E-12

            .sTMinA = 1.1955905
            .sTMinB = 0.008687198
            .sTMinC = -0.00026663355
            .sTMinD = 2.0012094E-06
            .sTMinE = -6.0099863E-09
            .sTMinF = 6.4405785E-12

        End With

        i = i + 1                 'station 60
        With tabCoefficientsNormales(i)
            ' Here 43.6667 is 43 degrees plus 40 minutes.
            .latitude = 43.6667
            ' Here -79.4 is 79 degrees plus 24 minutes. Station 61 shares this longitude at
            ' 43.1833, which is 0.4834 degree, or about 54 km, further south.
            .longitude = -79.4
            .tMaxA = 0.75932485
            .tMaxB = -0.24080873
            .tMaxC = 0.0054195016
            .tMaxD = -2.378738E-05
            .tMaxE = 2.9385546E-08
            .tMinA = -5.8566556
            .tMinB = -0.20161551
            .tMinC = 0.0045975978
            .tMinD = -1.9849907E-05
            .tMinE = 2.4018957E-08
            .précA = 1.734912
            .précB = 0.0059964503
            .précC = -2.5772353E-05
            .précD = 1.0769185E-07
            .précE = -1.9661316E-10

            .sTMaxA = 1.0173172
            .sTMaxB = -0.0016441216
            .sTMaxC = 4.087245E-05
            .sTMaxD = -5.122927E-07
            .sTMaxE = 2.0125435E-09
            .sTMaxF = -2.4356491E-12

            .sTMinA = 1.0946177
            .sTMinB = 0.0070824246
            .sTMinC = -0.00023220961
            .sTMinD = 1.6978122E-06
            .sTMinE = -4.950124E-09
            .sTMinF = 5.1991068E-12

        End With

        i = i + 1                 'station 61
        With tabCoefficientsNormales(i)
            ' Here 43.1833 is 43 degrees plus 11 minutes.
            .latitude = 43.1833
            .longitude = -79.4
            ' tMaxA is 1.3389965 here, the largest of the Ontario-range blocks between 49 and 64
            ' that have a positive A. It is still below the 2 to 3 of some later blocks.
            .tMaxA = 1.3389965
            .tMaxB = -0.23903866
            .tMaxC = 0.0052222884
            .tMaxD = -2.2558146E-05
            .tMaxE = 2.7451417E-08
            .tMinA = -5.271224
            .tMinB = -0.22651339
            .tMinC = 0.004624077
            .tMinD = -1.9440049E-05
            .tMinE = 2.3142693E-08
            .précA = 1.6882671
            .précB = 0.0069780424
            .précC = -7.938881E-06
            .précD = -6.692517E-08
            .précE = 1.4280085E-10

            .sTMaxA = 1.0357566
            .sTMaxB = -0.0054829787
            .sTMaxC = 0.00015759301
            .sTMaxD = -1.4649398E-06
            .sTMaxE = 5.0506435E-09
            .sTMaxF = -5.79534E-12

            .sTMinA = 1.0161813
            .sTMinB = 0.005757999
            .sTMinC = -0.0002109546
            .sTMinD = 1.6844917E-06
            .sTMinE = -5.2414086E-09
            .sTMinF = 5.733852E-12

        End With

        i = i + 1                 'station 62
        With tabCoefficientsNormales(i)
            ' 43 is an Integer literal and widens with no loss.
            .latitude = 43
            ' Here -79.2667 is 79 degrees plus 16 minutes.
            .longitude = -79.2667
            .tMaxA = 0.40646723
            .tMaxB = -0.21121816
            .tMaxC = 0.005124769
            .tMaxD = -2.2669805E-05
            .tMaxE = 2.7965235E-08
            .tMinA = -6.7407
            .tMinB = -0.23408075
            .tMinC = 0.004910041
            .tMinD = -2.100934E-05
            .tMinE = 2.5507168E-08
            .précA = 2.3294356
            .précB = 0.0039747707
            .précC = -4.032946E-05
            .précD = 2.0556983E-07
            .précE = -2.9739766E-10

            .sTMaxA = 1.0077316
            ' sTMaxB is positive here (0.00024891403), where nearly every block has it negative.
            ' sTMaxC stays positive, so the B and C terms share a sign in this block.
            .sTMaxB = 0.00024891403
            .sTMaxC = 6.127961E-05
            .sTMaxD = -9.85638E-07
            .sTMaxE = 4.1871355E-09
            .sTMaxF = -5.371524E-12

            .sTMinA = 1.108643
            .sTMinB = 0.009507937
            .sTMinC = -0.0002612026
            .sTMinD = 1.8654138E-06
            .sTMinE = -5.346636E-09
            .sTMinF = 5.4848725E-12

        End With

        i = i + 1                 'station 63
        With tabCoefficientsNormales(i)
            ' Here 44.75 is 44 degrees plus 45 minutes.
            .latitude = 44.75
            ' Here -81.1 is 81 degrees plus 6 minutes.
            .longitude = -81.1
            .tMaxA = -1.1978316
            .tMaxB = -0.23315246
            .tMaxC = 0.0052381787
            .tMaxD = -2.2790224E-05
            .tMaxE = 2.7868984E-08
            .tMinA = -9.429249
            .tMinB = -0.2156506
            .tMinC = 0.0045801983
            .tMinD = -1.9372099E-05
            .tMinE = 2.3167095E-08
            .précA = 3.5196493
            .précB = -0.02724849
            .précC = 0.00016781672
            .précD = -2.652768E-07
            ' précE is 2.3452835E-11 here, about a hundred times smaller than the E-09 précE of
            ' most blocks.
            .précE = 2.3452835E-11

            .sTMaxA = 0.94175357
            .sTMaxB = -0.00018238838
            .sTMaxC = 8.458314E-05
            .sTMaxD = -1.1181154E-06
            .sTMaxE = 4.465733E-09
            .sTMaxF = -5.6013163E-12

            .sTMinA = 1.0478423
            .sTMinB = 0.022810295
            .sTMinC = -0.0005221747
            .sTMinD = 3.6894303E-06
            .sTMinE = -1.0748137E-08
            .sTMinF = 1.1238692E-11

        End With

        i = i + 1                 'station 64
        With tabCoefficientsNormales(i)
            .latitude = 43.1333
            ' Here -80.7667 is 80 degrees plus 46 minutes.
            .longitude = -80.7667
            .tMaxA = -1.0187643
            .tMaxB = -0.2145702
            .tMaxC = 0.0053251367
            .tMaxD = -2.3686E-05
            .tMaxE = 2.9299246E-08
            .tMinA = -9.181974
            .tMinB = -0.18870842
            .tMinC = 0.004522298
            .tMinD = -1.981469E-05
            .tMinE = 2.4274906E-08
            .précA = 1.9156104
            .précB = 0.00077666604
            .précC = 8.0810816E-05
            .précD = -3.8729593E-07
            .précE = 4.7437154E-10

            .sTMaxA = 0.9736826
            .sTMaxB = -0.0010247699
            .sTMaxC = 9.807369E-05
            .sTMaxD = -1.2292176E-06
            .sTMaxE = 4.844988E-09
            .sTMaxF = -6.037559E-12

            .sTMinA = 1.1735072
            .sTMinB = 0.011438593
            .sTMinC = -0.0003087343
            .sTMinD = 2.265952E-06
            .sTMinE = -6.746243E-09
            .sTMinF = 7.189874E-12

        End With

        i = i + 1                 'station 65
        With tabCoefficientsNormales(i)
            ' Here 46.85 is 46 degrees plus 51 minutes.
            .latitude = 46.85
            ' Here -64.0167 is 64 degrees plus 1 minute.
            .longitude = -64.0167
            .tMaxA = -1.0477175
            ' tMaxB is about -0.296 here, larger in size than the -0.15 to -0.25 of most earlier
            ' blocks. Several of the following blocks share this.
            .tMaxB = -0.29621962
            .tMaxC = 0.0056619225
            .tMaxD = -2.3594013E-05
            .tMaxE = 2.8107177E-08
            .tMinA = -11.094509
            .tMinB = -0.2200714
            .tMinC = 0.0047512897
            .tMinD = -1.9979721E-05
            .tMinE = 2.3647884E-08
            .précA = 2.863412
            .précB = -0.0079814885
            .précC = 9.256237E-05
            .précD = -3.8977376E-07
            .précE = 5.930964E-10

            .sTMaxA = 1.3058695
            .sTMaxB = -0.011690496
            .sTMaxC = 0.0001309117
            .sTMaxD = -7.123515E-07
            .sTMaxE = 1.6597528E-09
            .sTMaxF = -1.2665495E-12

            .sTMinA = 1.0766398
            .sTMinB = 0.021489892
            .sTMinC = -0.00052397803
            .sTMinD = 3.8016713E-06
            .sTMinE = -1.1245317E-08
            .sTMinF = 1.1879033E-11

        End With

        i = i + 1                 'station 66
        With tabCoefficientsNormales(i)
            ' Here 46.2833 is 46 degrees plus 17 minutes.
            .latitude = 46.2833
            ' Here -63.1333 is 63 degrees plus 8 minutes.
            .longitude = -63.1333
            .tMaxA = -0.89359224
            .tMaxB = -0.27906775
            .tMaxC = 0.0055238856
            .tMaxD = -2.3344734E-05
            .tMaxE = 2.8156046E-08
            .tMinA = -11.010656
            .tMinB = -0.20262899
            .tMinC = 0.004504344
            .tMinD = -1.8930048E-05
            .tMinE = 2.2249893E-08
            .précA = 3.3288755
            .précB = -0.0019618499
            .précC = -2.7052822E-05
            .précD = 1.6317018E-07
            .précE = -1.4005921E-10

            .sTMaxA = 1.2712556
            .sTMaxB = -0.008799375
            .sTMaxC = 0.00010408855
            .sTMaxD = -6.98655E-07
            .sTMaxE = 2.006997E-09
            .sTMaxF = -1.9214047E-12

            .sTMinA = 1.1154127
            .sTMinB = 0.010524533
            .sTMinC = -0.00031575747
            .sTMinD = 2.3446707E-06
            .sTMinE = -7.0288158E-09
            .sTMinF = 7.588002E-12

        End With

        i = i + 1                 'station 67
        With tabCoefficientsNormales(i)
            .latitude = 46.5
            ' Here -63.55 is 63 degrees plus 33 minutes.
            .longitude = -63.55
            .tMaxA = -0.92881936
            .tMaxB = -0.27927175
            .tMaxC = 0.00551146
            .tMaxD = -2.3171093E-05
            .tMaxE = 2.7745843E-08
            .tMinA = -10.927863
            .tMinB = -0.19605534
            .tMinC = 0.004444848
            .tMinD = -1.8829522E-05
            .tMinE = 2.2308848E-08
            .précA = 2.852293
            .précB = -0.019685637
            .précC = 0.0002234487
            .précD = -7.8152345E-07
            .précE = 8.8310154E-10

            .sTMaxA = 1.4294021
            .sTMaxB = -0.01446077
            .sTMaxC = 0.00020263615
            .sTMaxD = -1.4088016E-06
            .sTMaxE = 4.195723E-09
            .sTMaxF = -4.3208193E-12

            .sTMinA = 1.180281
            .sTMinB = 0.017218659
            .sTMinC = -0.0004418602
            .sTMinD = 3.2334417E-06
            .sTMinE = -9.615861E-09
            .sTMinF = 1.0220102E-11

        End With

        i = i + 1                 'station 68
        With tabCoefficientsNormales(i)
            ' Here 46.7 is 46 degrees plus 42 minutes.
            .latitude = 46.7
            .longitude = -64.2667
            .tMaxA = -2.1128135
            .tMaxB = -0.2653395
            .tMaxC = 0.005499894
            .tMaxD = -2.3419849E-05
            .tMaxE = 2.8255819E-08
            .tMinA = -11.315334
            .tMinB = -0.1934692
            .tMinC = 0.0044266083
            .tMinD = -1.864789E-05
            .tMinE = 2.1885253E-08
            .précA = 3.0253808
            .précB = -0.005944898
            .précC = 3.7421094E-05
            .précD = -5.4823644E-08
            ' précE is 3.6663433E-11 here and précD -5.4823644E-08. Both are well below the usual
            ' size of their columns.
            .précE = 3.6663433E-11

            .sTMaxA = 1.2575403
            .sTMaxB = -0.008548891
            .sTMaxC = 8.916252E-05
            .sTMaxD = -5.550228E-07
            .sTMaxE = 1.5366682E-09
            .sTMaxF = -1.4248979E-12

            .sTMinA = 1.0247191
            .sTMinB = 0.013730225
            .sTMinC = -0.00036321467
            .sTMinD = 2.6493467E-06
            .sTMinE = -7.881819E-09
            .sTMinF = 8.44083E-12

        End With

        i = i + 1                 'station 69
        With tabCoefficientsNormales(i)
            ' Here 46.4167 is 46 degrees plus 25 minutes.
            .latitude = 46.4167
            .longitude = -63.0833
            ' tMaxA here is 0.004548896, almost zero next to tMaxB (-0.2959968).
            .tMaxA = 0.004548896
            .tMaxB = -0.2959968
            .tMaxC = 0.0055380473
            .tMaxD = -2.3001341E-05
            .tMaxE = 2.7410767E-08
            .tMinA = -9.0887575
            .tMinB = -0.23191372
            .tMinC = 0.0047159297
            .tMinD = -1.9462195E-05
            .tMinE = 2.2666708E-08
            .précA = 3.236071
            .précB = 0.0016476717
            .précC = -0.00012968855
            .précD = 7.1213793E-07
            .précE = -9.599779E-10

            .sTMaxA = 1.3048303
            .sTMaxB = -0.010619143
            .sTMaxC = 0.0001791287
            .sTMaxD = -1.3468504E-06
            .sTMaxE = 4.1137187E-09
            .sTMaxF = -4.274567E-12

            .sTMinA = 1.0234061
            .sTMinB = 0.018324774
            .sTMinC = -0.00041696048
            .sTMinD = 2.8906588E-06
            .sTMinE = -8.328008E-09
            .sTMinF = 8.710464E-12

        End With

        i = i + 1                 'station 70
        With tabCoefficientsNormales(i)
            ' Here 46.4333 is 46 degrees plus 26 minutes.
            .latitude = 46.4333
            ' Here -63.8333 is 63 degrees plus 50 minutes.
            .longitude = -63.8333
            .tMaxA = -0.6023865
            .tMaxB = -0.28697845
            .tMaxC = 0.005557068
            .tMaxD = -2.328821E-05
            .tMaxE = 2.7871426E-08
            .tMinA = -9.968323
            .tMinB = -0.2261477
            .tMinC = 0.0047317655
            .tMinD = -1.9661084E-05
            .tMinE = 2.2972564E-08
            .précA = 3.2524097
            .précB = -0.016002774
            .précC = 0.00013583069
            .précD = -4.6314173E-07
            .précE = 6.0845134E-10

            .sTMaxA = 1.1419365
            .sTMaxB = -0.007466461
            .sTMaxC = 9.3678595E-05
            .sTMaxD = -6.596047E-07
            .sTMaxE = 1.9808744E-09
            .sTMaxF = -1.9930455E-12

            .sTMinA = 1.0048726
            .sTMinB = 0.013241451
            .sTMinC = -0.0003505085
            .sTMinD = 2.4873848E-06
            .sTMinE = -7.184082E-09
            .sTMinF = 7.5090515E-12

        End With

        i = i + 1                 'station 71
        With tabCoefficientsNormales(i)
            ' Here 47.6167 is 47 degrees plus 37 minutes. Station 106 has the same latitude.
            .latitude = 47.6167
            .longitude = -65.65
            .tMaxA = -4.0782413
            .tMaxB = -0.23489062
            .tMaxC = 0.005547144
            .tMaxD = -2.425434E-05
            .tMaxE = 2.956442E-08
            .tMinA = -15.366975
            .tMinB = -0.15714128
            .tMinC = 0.004480186
            .tMinD = -1.9645375E-05
            .tMinE = 2.3507083E-08
            .précA = 2.9225178
            .précB = -0.012954793
            .précC = 0.00015914135
            .précD = -6.50197E-07
            .précE = 8.814533E-10

            .sTMaxA = 1.2755852
            .sTMaxB = -0.008567221
            .sTMaxC = 6.9544745E-05
            .sTMaxD = -2.3201683E-07
            ' sTMaxE here is 9.8949585E-11, about ten times smaller than in most blocks, and
            ' sTMaxF is positive, like station 12.
            .sTMaxE = 9.8949585E-11
            .sTMaxF = 5.079053E-13

            .sTMinA = 1.1897905
            .sTMinB = 0.017106965
            .sTMinC = -0.0004492582
            .sTMinD = 3.3030226E-06
            .sTMinE = -9.899752E-09
            .sTMinF = 1.0655104E-11

        End With

        i = i + 1                 'station 72
        With tabCoefficientsNormales(i)
            ' Here 46.5167 is 46 degrees plus 31 minutes.
            .latitude = 46.5167
            ' Here -64.7167 is 64 degrees plus 43 minutes.
            .longitude = -64.7167
            .tMaxA = -1.336384
            .tMaxB = -0.26628575
            .tMaxC = 0.005506989
            .tMaxD = -2.3352375E-05
            .tMaxE = 2.7993101E-08
            .tMinA = -12.49697
            .tMinB = -0.17661436
            .tMinC = 0.004376296
            .tMinD = -1.9109193E-05
            .tMinE = 2.2710863E-08
            .précA = 3.3657274
            .précB = -0.010466172
            .précC = 8.837547E-05
            .précD = -3.2934807E-07
            .précE = 4.804507E-10

            .sTMaxA = 1.3359001
            .sTMaxB = -0.013095468
            .sTMaxC = 0.0001852487
            .sTMaxD = -1.1670645E-06
            .sTMaxE = 3.0879603E-09
            .sTMaxF = -2.798327E-12

            .sTMinA = 1.2309047
            .sTMinB = 0.012457701
            .sTMinC = -0.0003715968
            .sTMinD = 2.801453E-06
            .sTMinE = -8.465871E-09
            .sTMinF = 9.145669E-12

        End With

        i = i + 1                 'station 73
        With tabCoefficientsNormales(i)
            ' Here 47.0167 is 47 degrees plus 1 minute.
            .latitude = 47.0167
            ' Here -64.45 is 64 degrees plus 27 minutes.
            .longitude = -64.45
            .tMaxA = -2.8158152
            .tMaxB = -0.23767918
            .tMaxC = 0.005540764
            .tMaxD = -2.4214856E-05
            .tMaxE = 2.9542578E-08
            .tMinA = -15.702833
            .tMinB = -0.14466442
            .tMinC = 0.0043328465
            .tMinD = -1.9187028E-05
            .tMinE = 2.3096504E-08
            .précA = 2.8140683
            .précB = -0.004020543
            .précC = 7.350713E-05
            .précD = -3.2836263E-07
            .précE = 4.6240428E-10

            .sTMaxA = 1.2686365
            .sTMaxB = -0.011567719
            .sTMaxC = 0.00015630649
            .sTMaxD = -9.3975416E-07
            .sTMaxE = 2.3710083E-09
            .sTMaxF = -2.0274385E-12

            .sTMinA = 1.1651798
            .sTMinB = 0.016317617
            .sTMinC = -0.0004306561
            .sTMinD = 3.1533468E-06
            .sTMinE = -9.4088195E-09
            .sTMinF = 1.0102514E-11

        End With

        i = i + 1                 'station 74
        With tabCoefficientsNormales(i)
            ' Here 47.3333 is 47 degrees plus 20 minutes.
            .latitude = 47.3333
            ' Here -68.1833 is 68 degrees plus 11 minutes.
            .longitude = -68.1833
            .tMaxA = -6.4376707
            .tMaxB = -0.17627873
            .tMaxC = 0.0052079107
            .tMaxD = -2.3631053E-05
            .tMaxE = 2.9249106E-08
            .tMinA = -18.778082
            .tMinB = -0.09282844
            .tMinC = 0.0039510643
            .tMinD = -1.7938944E-05
            .tMinE = 2.1535689E-08
            .précA = 3.17692
            .précB = -0.035933796
            .précC = 0.00044136966
            .précD = -1.6885496E-06
            .précE = 2.0398485E-09

            .sTMaxA = 1.3013052
            .sTMaxB = -0.006694763
            .sTMaxC = 5.0215116E-05
            .sTMaxD = -2.3014634E-07
            .sTMaxE = 4.5108933E-10
            .sTMaxF = -1.8443919E-13

            .sTMinA = 1.3073848
            .sTMinB = 0.02282434
            .sTMinC = -0.00054912886
            .sTMinD = 3.9262927E-06
            .sTMinE = -1.1619257E-08
            .sTMinF = 1.2444758E-11

        End With

        i = i + 1                 'station 75
        With tabCoefficientsNormales(i)
            ' Here 45.9167 is 45 degrees plus 55 minutes.
            .latitude = 45.9167
            ' Here -66.6167 is 66 degrees plus 37 minutes.
            .longitude = -66.6167
            .tMaxA = -3.102465
            .tMaxB = -0.1955232
            .tMaxC = 0.005107169
            .tMaxD = -2.265697E-05
            .tMaxE = 2.7702756E-08
            .tMinA = -14.330544
            .tMinB = -0.12597705
            .tMinC = 0.004000709
            .tMinD = -1.772182E-05
            .tMinE = 2.1192674E-08
            .précA = 3.0192182
            .précB = -0.0058809607
            .précC = 6.083862E-05
            .précD = -2.2737781E-07
            .précE = 3.2668804E-10

            .sTMaxA = 1.366725
            .sTMaxB = -0.011094944
            .sTMaxC = 0.00011412931
            .sTMaxD = -6.2717066E-07
            .sTMaxE = 1.5249444E-09
            .sTMaxF = -1.2114792E-12

            .sTMinA = 1.236883
            .sTMinB = 0.019626435
            .sTMinC = -0.0005015581
            .sTMinD = 3.6081121E-06
            .sTMinE = -1.0582779E-08
            .sTMinF = 1.1167132E-11

        End With

        i = i + 1                 'station 76
        With tabCoefficientsNormales(i)
            ' Here 46.1 is 46 degrees plus 6 minutes. Station 80 has the same latitude.
            .latitude = 46.1
            ' Here -64.7833 is 64 degrees plus 47 minutes.
            .longitude = -64.7833
            .tMaxA = -1.414452
            .tMaxB = -0.23189956
            .tMaxC = 0.0052631726
            .tMaxD = -2.2795735E-05
            .tMaxE = 2.7615984E-08
            .tMinA = -12.47751
            .tMinB = -0.1702575
            .tMinC = 0.0043687806
            .tMinD = -1.8999637E-05
            .tMinE = 2.2815469E-08
            .précA = 3.3073783
            .précB = -0.005785698
            .précC = 5.179992E-05
            .précD = -2.386829E-07
            .précE = 4.0730036E-10

            .sTMaxA = 1.3876635
            .sTMaxB = -0.013911486
            .sTMaxC = 0.00020077988
            .sTMaxD = -1.3775687E-06
            .sTMaxE = 4.0339394E-09
            .sTMaxF = -4.086819E-12

            .sTMinA = 1.2606488
            .sTMinB = 0.016198713
            .sTMinC = -0.00043018349
            .sTMinD = 3.1230188E-06
            .sTMinE = -9.19344E-09
            .sTMinF = 9.718349E-12

        End With

        i = i + 1                 'station 77
        With tabCoefficientsNormales(i)
            ' Here 45.85 is 45 degrees plus 51 minutes.
            .latitude = 45.85
            .longitude = -64.3833
            .tMaxA = -1.3294388
            .tMaxB = -0.21721917
            .tMaxC = 0.004786867
            .tMaxD = -2.0451498E-05
            .tMaxE = 2.44924E-08
            .tMinA = -11.026191
            .tMinB = -0.14979734
            .tMinC = 0.0038080565
            .tMinD = -1.6137526E-05
            .tMinE = 1.8709988E-08
            .précA = 3.3608413
            .précB = -0.007680797
            .précC = 4.5416564E-05
            .précD = -7.1036844E-08
            ' précE is 2.6297456E-11 here, about a hundred times smaller than the E-09 of most
            ' blocks.
            .précE = 2.6297456E-11

            .sTMaxA = 1.3197478
            .sTMaxB = -0.010664719
            .sTMaxC = 0.00011971734
            .sTMaxD = -8.3804326E-07
            .sTMaxE = 2.610903E-09
            .sTMaxF = -2.7483313E-12

            .sTMinA = 1.1470375
            .sTMinB = 0.011871798
            .sTMinC = -0.00033305353
            .sTMinD = 2.3235245E-06
            .sTMinE = -6.5175603E-09
            .sTMinF = 6.6292835E-12

        End With

        i = i + 1                 'station 78
        With tabCoefficientsNormales(i)
            ' Here 45.3333 is 45 degrees plus 20 minutes.
            .latitude = 45.3333
            .longitude = -65.8833
            .tMaxA = -1.2383574
            .tMaxB = -0.20461328
            .tMaxC = 0.004652383
            .tMaxD = -2.0071962E-05
            .tMaxE = 2.4224795E-08
            .tMinA = -13.441298
            .tMinB = -0.11651972
            .tMinC = 0.0035934814
            .tMinD = -1.558598E-05
            .tMinE = 1.8182424E-08
            ' précA is 4.05158 here, above the 3.5 or less of the blocks before it.
            .précA = 4.05158
            .précB = -0.0012796384
            .précC = -5.569814E-05
            .précD = 2.715249E-07
            .précE = -2.3074294E-10

            .sTMaxA = 1.3901201
            .sTMaxB = -0.013053152
            .sTMaxC = 0.00010071536
            .sTMaxD = -3.9680452E-07
            .sTMaxE = 6.276147E-10
            ' sTMaxF is -8.846533E-14, the smallest in size of any sTMaxF in the table.
            .sTMaxF = -8.846533E-14

            .sTMinA = 1.1668783
            .sTMinB = 0.018309467
            .sTMinC = -0.000473737
            .sTMinD = 3.327335E-06
            .sTMinE = -9.50166E-09
            .sTMinF = 9.820625E-12

        End With

        i = i + 1                 'station 79
        With tabCoefficientsNormales(i)
            ' Here 45.7167 is 45 degrees plus 43 minutes.
            .latitude = 45.7167
            ' Here -65.5333 is 65 degrees plus 32 minutes.
            .longitude = -65.5333
            .tMaxA = -1.4668458
            .tMaxB = -0.20780182
            .tMaxC = 0.0050121113
            .tMaxD = -2.1917505E-05
            .tMaxE = 2.6628847E-08
            .tMinA = -13.998829
            .tMinB = -0.12299037
            .tMinC = 0.0038968374
            .tMinD = -1.7287372E-05
            .tMinE = 2.0703524E-08
            .précA = 3.7015681
            .précB = -0.012095804
            .précC = 5.8400954E-05
            .précD = -1.2795977E-07
            .précE = 1.7102993E-10

            .sTMaxA = 1.4554263
            .sTMaxB = -0.014345603
            .sTMaxC = 0.00016655456
            .sTMaxD = -1.0495005E-06
            .sTMaxE = 2.9696465E-09
            .sTMaxF = -2.9061087E-12

            .sTMinA = 1.3451736
            .sTMinB = 0.017982537
            .sTMinC = -0.0004884524
            .sTMinD = 3.5830858E-06
            .sTMinE = -1.0605262E-08
            .sTMinF = 1.1242594E-11

        End With

        i = i + 1                 'station 80
        With tabCoefficientsNormales(i)
            .latitude = 46.1
            ' Here -60.75 is 60 degrees plus 45 minutes. Station 76, at the same latitude, lies at
            ' -64.7833, which is 4.0333 degrees, or about 4.0333 × 111 × cos 46.1° ≈ 310 km,
            ' further west.
            .longitude = -60.75
            .tMaxA = 1.630637
            .tMaxB = -0.28500792
            .tMaxC = 0.0052416357
            .tMaxD = -2.1635908E-05
            .tMaxE = 2.5667486E-08
            .tMinA = -6.886642
            .tMinB = -0.26800448
            .tMinC = 0.0048355116
            .tMinD = -1.9680057E-05
            .tMinE = 2.3121785E-08
            .précA = 4.0879664
            .précB = 0.016140377
            .précC = -0.0003592203
            .précD = 1.7565256E-06
            .précE = -2.3705664E-09

            .sTMaxA = 1.0462717
            .sTMaxB = -0.0017218783
            .sTMaxC = -2.104167E-05
            .sTMaxD = 2.0410613E-07
            .sTMaxE = -7.2554374E-10
            .sTMaxF = 9.766715E-13

            ' sTMinA is 0.7145681 here, well below the 1 to 1.5 of most blocks.
            .sTMinA = 0.7145681
            .sTMinB = 0.03097055
            .sTMinC = -0.0006192331
            .sTMinD = 4.2328666E-06
            .sTMinE = -1.2153711E-08
            .sTMinF = 1.2568891E-11

        End With

        i = i + 1                 'station 81
        With tabCoefficientsNormales(i)
            ' Here 44.4 is 44 degrees plus 24 minutes. Station 93 has the same latitude.
            .latitude = 44.4
            .longitude = -64.55
            .tMaxA = 2.2444437
            .tMaxB = -0.24169874
            .tMaxC = 0.0050238795
            .tMaxD = -2.1417241E-05
            .tMaxE = 2.5835218E-08
            .tMinA = -9.0139
            .tMinB = -0.1879364
            .tMinC = 0.0041152057
            .tMinD = -1.7511555E-05
            .tMinE = 2.09648E-08
            .précA = 4.0005035
            ' précB is 0.045597296 here, one of the largest précB values among the blocks with a
            ' positive précA.
            .précB = 0.045597296
            .précC = -0.0006761761
            .précD = 2.8104057E-06
            .précE = -3.4807959E-09

            .sTMaxA = 1.2502682
            .sTMaxB = -0.011437422
            .sTMaxC = 0.00016303585
            .sTMaxD = -1.1140497E-06
            .sTMaxE = 3.2365024E-09
            .sTMaxF = -3.23515E-12

            .sTMinA = 1.2170694
            .sTMinB = 0.016301308
            .sTMinC = -0.000429285
            .sTMinD = 3.1746931E-06
            .sTMinE = -9.431786E-09
            .sTMinF = 9.947165E-12

        End With

        i = i + 1                 'station 82
        With tabCoefficientsNormales(i)
            ' Here 46.65 is 46 degrees plus 39 minutes.
            .latitude = 46.65
            ' Here -60.95 is 60 degrees plus 57 minutes.
            .longitude = -60.95
            .tMaxA = 2.1341767
            .tMaxB = -0.3074021
            .tMaxC = 0.005494195
            .tMaxD = -2.2820994E-05
            .tMaxE = 2.7505129E-08
            .tMinA = -5.961461
            .tMinB = -0.29332262
            .tMinC = 0.005149017
            .tMinD = -2.1029211E-05
            .tMinE = 2.499475E-08
            ' précA is 5.127481 here, second only to station 100's 5.497544.
            .précA = 5.127481
            .précB = -0.026828269
            .précC = 2.1628572E-05
            .précD = 4.9369663E-07
            .précE = -9.526172E-10

            .sTMaxA = 1.1362224
            .sTMaxB = 0.0034153713
            .sTMaxC = -5.5894572E-05
            .sTMaxD = 9.326663E-08
            .sTMaxE = 3.8409695E-10
            .sTMaxF = -8.0616134E-13

            .sTMinA = 0.72204953
            .sTMinB = 0.024636775
            .sTMinC = -0.00045748148
            .sTMinD = 3.0552305E-06
            .sTMinE = -8.77696E-09
            .sTMinF = 9.173923E-12

        End With

        i = i + 1                 'station 83
        With tabCoefficientsNormales(i)
            ' Here 44.9833 is 44 degrees plus 59 minutes. Stations 94 and 95 share it at -64.1667,
            ' which is 0.75 degree of longitude, or about 0.75 × 111 × cos 45° ≈ 59 km, further
            ' east.
            .latitude = 44.9833
            ' Here -64.9167 is 64 degrees plus 55 minutes.
            .longitude = -64.9167
            .tMaxA = 1.4288914
            .tMaxB = -0.2548571
            .tMaxC = 0.0053417995
            .tMaxD = -2.3026512E-05
            .tMaxE = 2.8160779E-08
            .tMinA = -9.348806
            .tMinB = -0.18477955
            .tMinC = 0.004216263
            .tMinD = -1.8201392E-05
            .tMinE = 2.2060297E-08
            .précA = 3.4955883
            .précB = -0.008837683
            .précC = 1.4223319E-05
            .précD = 8.123219E-08
            .précE = -1.2393993E-10

            .sTMaxA = 1.211169
            .sTMaxB = -0.0052930824
            .sTMaxC = 6.226638E-05
            .sTMaxD = -5.400118E-07
            .sTMaxE = 1.8945299E-09
            .sTMaxF = -2.130884E-12

            .sTMinA = 1.0689287
            .sTMinB = 0.012389205
            .sTMinC = -0.00034562786
            .sTMinD = 2.5905747E-06
            .sTMinE = -7.7788265E-09
            .sTMinF = 8.310838E-12

        End With

        i = i + 1                 'station 84
        With tabCoefficientsNormales(i)
            ' Here 44.8833 is 44 degrees plus 53 minutes.
            .latitude = 44.8833
            ' Here -63.5167 is 63 degrees plus 31 minutes.
            .longitude = -63.5167
            .tMaxA = 0.9440087
            .tMaxB = -0.25715542
            .tMaxC = 0.0051479824
            .tMaxD = -2.1791991E-05
            .tMaxE = 2.624856E-08
            .tMinA = -9.009377
            .tMinB = -0.19734284
            .tMinC = 0.0042619114
            .tMinD = -1.7869985E-05
            .tMinE = 2.0997707E-08
            .précA = 4.137466
            .précB = 0.023500206
            .précC = -0.00040664707
            .précD = 1.7296964E-06
            .précE = -2.0984452E-09

            .sTMaxA = 1.2734747
            .sTMaxB = -0.010969188
            .sTMaxC = 0.00013205296
            .sTMaxD = -8.4690686E-07
            .sTMaxE = 2.3812332E-09
            .sTMaxF = -2.2842323E-12

            .sTMinA = 1.111273
            .sTMinB = 0.008023027
            .sTMinC = -0.00027965987
            .sTMinD = 2.0892364E-06
            .sTMinE = -6.167476E-09
            .sTMinF = 6.5383627E-12

        End With

        i = i + 1                 'station 85
        With tabCoefficientsNormales(i)
            ' Here 44.4333 is 44 degrees plus 26 minutes.
            .latitude = 44.4333
            ' Here -65.2 is 65 degrees plus 12 minutes.
            .longitude = -65.2
            .tMaxA = 0.8574568
            .tMaxB = -0.22303836
            .tMaxC = 0.0048966296
            .tMaxD = -2.1141524E-05
            .tMaxE = 2.5683157E-08
            .tMinA = -8.993596
            .tMinB = -0.20085053
            .tMinC = 0.004333971
            .tMinD = -1.8539431E-05
            .tMinE = 2.2413182E-08
            .précA = 4.6129403
            ' précB here is -0.00032096036, so small that précC (-0.00015701875) is nearly the
            ' same size.
            .précB = -0.00032096036
            .précC = -0.00015701875
            .précD = 7.4577065E-07
            .précE = -7.861962E-10

            .sTMaxA = 1.2345614
            .sTMaxB = -0.0063567962
            .sTMaxC = 8.876999E-05
            .sTMaxD = -7.492941E-07
            .sTMaxE = 2.5406397E-09
            .sTMaxF = -2.8159664E-12

            .sTMinA = 1.0881841
            .sTMinB = 0.022316929
            .sTMinC = -0.0005160926
            .sTMinD = 3.7135621E-06
            .sTMinE = -1.0906263E-08
            .sTMinF = 1.1403513E-11

        End With

        i = i + 1                 'station 86
        With tabCoefficientsNormales(i)
            .latitude = 45.0667
            ' Here -64.4833 is 64 degrees plus 29 minutes.
            .longitude = -64.4833
            .tMaxA = 1.1659677
            .tMaxB = -0.25939044
            .tMaxC = 0.005321193
            .tMaxD = -2.2734124E-05
            .tMaxE = 2.758992E-08
            .tMinA = -7.795966
            .tMinB = -0.20162392
            .tMinC = 0.00428725
            .tMinD = -1.8053315E-05
            .tMinE = 2.1403197E-08
            .précA = 3.9381354
            .précB = -0.0014774768
            .précC = -0.00012011885
            .précD = 6.268034E-07
            .précE = -7.528402E-10

            .sTMaxA = 1.2741452
            .sTMaxB = -0.0079899365
            .sTMaxC = 0.00010389265
            .sTMaxD = -8.0964924E-07
            .sTMaxE = 2.6700928E-09
            .sTMaxF = -2.949019E-12

            .sTMinA = 1.0216676
            .sTMinB = 0.012997877
            .sTMinC = -0.0003232589
            .sTMinD = 2.281802E-06
            .sTMinE = -6.562304E-09
            .sTMinF = 6.792848E-12

        End With

        i = i + 1                 'station 87
        With tabCoefficientsNormales(i)
            .latitude = 45.7667
            ' Here -64.25 is 64 degrees plus 15 minutes.
            .longitude = -64.25
            .tMaxA = -0.4579729
            .tMaxB = -0.23993394
            .tMaxC = 0.005115335
            .tMaxD = -2.1831229E-05
            .tMaxE = 2.6261974E-08
            .tMinA = -11.517632
            .tMinB = -0.15475307
            .tMinC = 0.003958007
            .tMinD = -1.701632E-05
            .tMinE = 2.0151141E-08
            .précA = 3.5648243
            .précB = -0.005220641
            .précC = -1.2242305E-05
            .précD = 1.4951515E-07
            .précE = -1.885632E-10

            .sTMaxA = 1.3482463
            .sTMaxB = -0.010512804
            .sTMaxC = 0.00011944451
            .sTMaxD = -8.548007E-07
            .sTMaxE = 2.7060827E-09
            .sTMaxF = -2.8857652E-12

            .sTMinA = 1.2066735
            .sTMinB = 0.018931009
            .sTMinC = -0.0004826825
            .sTMinD = 3.4879533E-06
            .sTMinE = -1.0254503E-08
            .sTMinF = 1.0818132E-11

        End With

        i = i + 1                 'station 88
        With tabCoefficientsNormales(i)
            ' Here 45.4 is 45 degrees plus 24 minutes.
            .latitude = 45.4
            ' Here -64.3333 is 64 degrees plus 20 minutes.
            .longitude = -64.3333
            ' tMaxA here is 0.038754772, positive but close to zero, like station 69's
            ' 0.004548896.
            .tMaxA = 0.038754772
            .tMaxB = -0.21850657
            .tMaxC = 0.0046697017
            .tMaxD = -1.987093E-05
            .tMaxE = 2.381983E-08
            .tMinA = -10.792582
            .tMinB = -0.13793577
            .tMinC = 0.00358569
            .tMinD = -1.5221439E-05
            .tMinE = 1.7668143E-08
            .précA = 3.6500914
            .précB = -0.0012116663
            .précC = -2.8328532E-05
            .précD = 1.3913504E-07
            .précE = -1.0462964E-10

            .sTMaxA = 1.2875556
            .sTMaxB = -0.010217555
            .sTMaxC = 9.4444316E-05
            .sTMaxD = -5.882022E-07
            .sTMaxE = 1.7262008E-09
            .sTMaxF = -1.7015499E-12

            .sTMinA = 1.1889111
            .sTMinB = 0.01682076
            .sTMinC = -0.00045275385
            .sTMinD = 3.2967596E-06
            .sTMinE = -9.651419E-09
            .sTMinF = 1.0099554E-11

        End With

        i = i + 1                 'station 89
        With tabCoefficientsNormales(i)
            ' Here 44.6667 is 44 degrees plus 40 minutes.
            .latitude = 44.6667
            ' Here -64.85 is 64 degrees plus 51 minutes.
            .longitude = -64.85
            .tMaxA = 0.3356621
            .tMaxB = -0.24048534
            .tMaxC = 0.005126245
            .tMaxD = -2.2032173E-05
            .tMaxE = 2.674657E-08
            .tMinA = -8.4788
            .tMinB = -0.19804204
            .tMinC = 0.00429542
            .tMinD = -1.8220355E-05
            .tMinE = 2.1732546E-08
            .précA = 4.5086055
            .précB = 0.010890957
            .précC = -0.0002878964
            .précD = 1.3148194E-06
            .précE = -1.6077427E-09

            .sTMaxA = 1.2853734
            .sTMaxB = -0.008797926
            .sTMaxC = 0.00011665014
            .sTMaxD = -8.8375924E-07
            .sTMaxE = 2.836259E-09
            .sTMaxF = -3.0645657E-12

            .sTMinA = 1.0342122
            .sTMinB = 0.011991049
            .sTMinC = -0.00031882626
            .sTMinD = 2.3040875E-06
            .sTMinE = -6.732045E-09
            .sTMinF = 7.057317E-12

        End With

        i = i + 1                 'station 90
        With tabCoefficientsNormales(i)
            .latitude = 45.15
            ' Here -61.9833 is 61 degrees plus 59 minutes.
            .longitude = -61.9833
            .tMaxA = 1.6698188
            .tMaxB = -0.25726652
            .tMaxC = 0.0049820305
            .tMaxD = -2.0626285E-05
            .tMaxE = 2.4256764E-08
            .tMinA = -10.012978
            .tMinB = -0.17748795
            .tMinC = 0.0040144133
            .tMinD = -1.683001E-05
            .tMinE = 1.966123E-08
            .précA = 3.3994718
            ' précB is 0.048353117 here, the largest précB of any block with a positive précA.
            .précB = 0.048353117
            .précC = -0.0006391174
            .précD = 2.747013E-06
            .précE = -3.6348267E-09

            .sTMaxA = 1.5555375
            .sTMaxB = -0.0071364264
            .sTMaxC = 1.8110164E-05
            .sTMaxD = 5.662941E-08
            .sTMaxE = -5.181831E-10
            .sTMaxF = 1.0151841E-12

            .sTMinA = 1.4100378
            ' sTMinB is 0.03416741 here, the largest sTMinB in the table.
            .sTMinB = 0.03416741
            .sTMinC = -0.0007923118
            .sTMinD = 5.6033773E-06
            .sTMinE = -1.6245586E-08
            .sTMinF = 1.689216E-11

        End With

        i = i + 1                 'station 91
        With tabCoefficientsNormales(i)
            ' Here 46.1667 is 46 degrees plus 10 minutes.
            .latitude = 46.1667
            ' Here -60.05 is 60 degrees plus 3 minutes.
            .longitude = -60.05
            .tMaxA = 2.2090447
            .tMaxB = -0.3307728
            .tMaxC = 0.0057209805
            .tMaxD = -2.346004E-05
            .tMaxE = 2.7985928E-08
            .tMinA = -7.5246387
            .tMinB = -0.2564743
            .tMinC = 0.0046259323
            .tMinD = -1.8761015E-05
            .tMinE = 2.1943785E-08
            .précA = 4.1146092
            .précB = 0.03780693
            .précC = -0.000637889
            .précD = 2.8245638E-06
            .précE = -3.6491945E-09

            .sTMaxA = 1.068559
            .sTMaxB = -0.006259977
            .sTMaxC = 8.9378686E-05
            .sTMaxD = -5.6045843E-07
            .sTMaxE = 1.3818674E-09
            .sTMaxF = -1.0738745E-12

            .sTMinA = 0.80773807
            .sTMinB = 0.023518143
            .sTMinC = -0.0005137308
            .sTMinD = 3.6265856E-06
            .sTMinE = -1.0616517E-08
            .sTMinF = 1.1148569E-11

        End With

        i = i + 1                 'station 92
        With tabCoefficientsNormales(i)
            ' Here 45.3667 is 45 degrees plus 22 minutes. Station 17 has the same latitude.
            .latitude = 45.3667
            ' Here -63.2667 is 63 degrees plus 16 minutes.
            .longitude = -63.2667
            .tMaxA = 0.52256584
            .tMaxB = -0.24492672
            .tMaxC = 0.005087833
            .tMaxD = -2.1694786E-05
            .tMaxE = 2.6202478E-08
            .tMinA = -11.30707
            .tMinB = -0.16738631
            .tMinC = 0.00407696
            .tMinD = -1.7531138E-05
            .tMinE = 2.0921522E-08
            .précA = 3.4639788
            .précB = 0.0043526473
            .précC = -0.00015314655
            .précD = 7.9292374E-07
            .précE = -1.0728057E-09

            .sTMaxA = 1.2919081
            .sTMaxB = -0.008150979
            .sTMaxC = 8.944154E-05
            .sTMaxD = -6.633566E-07
            .sTMaxE = 2.1354611E-09
            .sTMaxF = -2.2725897E-12

            .sTMinA = 1.1966534
            .sTMinB = 0.017291276
            .sTMinC = -0.00046571897
            .sTMinD = 3.478054E-06
            .sTMinE = -1.0487845E-08
            .sTMinF = 1.1278932E-11

        End With

        i = i + 1                 'station 93
        With tabCoefficientsNormales(i)
            .latitude = 44.4
            ' Here -65.95 is 65 degrees plus 57 minutes.
            .longitude = -65.95
            .tMaxA = 2.0019019
            .tMaxB = -0.21431725
            .tMaxC = 0.004564286
            .tMaxD = -1.9515042E-05
            .tMaxE = 2.3552465E-08
            .tMinA = -6.1873717
            .tMinB = -0.19040678
            .tMinC = 0.003949477
            .tMinD = -1.6632514E-05
            .tMinE = 1.9841938E-08
            .précA = 4.005406
            .précB = -0.00626406
            ' précC here is 1.7169752E-06, about a hundred times smaller in size than in most
            ' blocks, while précD and précE keep their usual exponents.
            .précC = 1.7169752E-06
            .précD = -2.1665471E-08
            .précE = 2.446157E-10

            .sTMaxA = 1.2037148
            .sTMaxB = -0.0044748597
            .sTMaxC = 1.8993225E-05
            .sTMaxD = -1.8894826E-07
            .sTMaxE = 8.427758E-10
            .sTMaxF = -1.0465801E-12

            .sTMinA = 0.9896597
            .sTMinB = 0.011639662
            .sTMinC = -0.0002936381
            .sTMinD = 2.1084686E-06
            .sTMinE = -6.1208096E-09
            .sTMinF = 6.343955E-12

        End With

        i = i + 1                 'station 94
        With tabCoefficientsNormales(i)
            .latitude = 44.9833
            .longitude = -64.1667
            ' tMaxA is 1.8983783 here and 1.4843727 in the next block, for the same position.
            ' Shared coordinates do not imply shared coefficients.
            .tMaxA = 1.8983783
            .tMaxB = -0.28222412
            .tMaxC = 0.005480208
            .tMaxD = -2.3071416E-05
            .tMaxE = 2.7742612E-08
            .tMinA = -8.240256
            .tMinB = -0.24487184
            .tMinC = 0.004812374
            .tMinD = -2.0201029E-05
            .tMinE = 2.423523E-08
            .précA = 3.9017456
            .précB = -0.00045338165
            .précC = -0.0001577994
            .précD = 7.933746E-07
            .précE = -8.9873614E-10

            .sTMaxA = 1.5997413
            .sTMaxB = -0.003960699
            .sTMaxC = 4.3521442E-05
            .sTMaxD = -5.2291995E-07
            .sTMaxE = 2.1289221E-09
            .sTMaxF = -2.5705208E-12

            .sTMinA = 1.4713554
            .sTMinB = 0.025704138
            .sTMinC = -0.00066124555
            .sTMinD = 4.944158E-06
            .sTMinE = -1.494925E-08
            .sTMinF = 1.6071859E-11

        End With

        i = i + 1                 'station 95
        With tabCoefficientsNormales(i)
            ' This station has the same latitude and longitude as station 94 but a different set
            ' of coefficients. Only the index tells the two apart.
            .latitude = 44.9833
            .longitude = -64.1667
            .tMaxA = 1.4843727
            .tMaxB = -0.242921
            .tMaxC = 0.005103047
            .tMaxD = -2.1788917E-05
            .tMaxE = 2.6284082E-08
            .tMinA = -9.038629
            .tMinB = -0.17446719
            .tMinC = 0.004050109
            .tMinD = -1.7208815E-05
            .tMinE = 2.033352E-08
            .précA = 3.1840134
            .précB = 0.019413266
            .précC = -0.00032383416
            .précD = 1.4437074E-06
            .précE = -1.9206805E-09

            ' sTMaxA is 1.8282807 here, higher than in the block before it (1.5997413) for the
            ' same position.
            .sTMaxA = 1.8282807
            .sTMaxB = -0.008797091
            .sTMaxC = 0.00012043846
            .sTMaxD = -9.915135E-07
            .sTMaxE = 3.322928E-09
            .sTMaxF = -3.655215E-12

            .sTMinA = 1.7133751
            .sTMinB = 0.02864407
            .sTMinC = -0.0006885162
            .sTMinD = 4.839298E-06
            .sTMinE = -1.3912415E-08
            .sTMinF = 1.4398595E-11

        End With

        i = i + 1                 'station 96
        With tabCoefficientsNormales(i)
            ' Here 43.8333 is 43 degrees plus 50 minutes.
            .latitude = 43.8333
            ' Here -66.0833 is 66 degrees plus 5 minutes.
            .longitude = -66.0833
            .tMaxA = 2.4712367
            .tMaxB = -0.19637324
            .tMaxC = 0.0039207283
            .tMaxD = -1.6264947E-05
            .tMaxE = 1.9107606E-08
            .tMinA = -5.6781178
            .tMinB = -0.16139004
            .tMinC = 0.0034437254
            .tMinD = -1.4296412E-05
            .tMinE = 1.6609292E-08
            .précA = 3.9080055
            .précB = 0.008884074
            .précC = -0.00022547354
            .précD = 1.0076603E-06
            .précE = -1.2015593E-09

            .sTMaxA = 1.0056734
            .sTMaxB = -0.0027063799
            .sTMaxC = -1.4095563E-05
            .sTMaxD = 7.007369E-08
            ' sTMaxE is 1.4865349E-11 here, about a hundred times smaller than in most blocks, and
            ' sTMaxF is -1.2511543E-13.
            .sTMaxE = 1.4865349E-11
            .sTMaxF = -1.2511543E-13

            .sTMinA = 0.925448
            .sTMinB = 0.005215182
            .sTMinC = -0.00018489051
            .sTMinD = 1.278183E-06
            .sTMinE = -3.4183134E-09
            .sTMinF = 3.2912776E-12

        End With

        i = i + 1                 'station 97
        With tabCoefficientsNormales(i)
            ' Here 47.75 is 47 degrees plus 45 minutes.
            .latitude = 47.75
            ' -54 is an Integer literal and widens with no loss.
            .longitude = -54
            .tMaxA = 2.011868
            .tMaxB = -0.184973
            .tMaxC = 0.0037591355
            .tMaxD = -1.4674553E-05
            .tMaxE = 1.6389741E-08
            .tMinA = -5.863195
            .tMinB = -0.1961804
            .tMinC = 0.0035258622
            .tMinD = -1.3778247E-05
            .tMinE = 1.5238436E-08
            .précA = 3.7500947
            .précB = 0.0020086323
            .précC = -0.00014437534
            .précD = 9.2734655E-07
            .précE = -1.5187412E-09

            .sTMaxA = 1.0718873
            .sTMaxB = -0.0029793936
            .sTMaxC = -2.2827093E-05
            .sTMaxD = 2.576118E-07
            .sTMaxE = -8.9588686E-10
            .sTMaxF = 1.155346E-12

            .sTMinA = 0.95271295
            .sTMinB = 0.024644572
            .sTMinC = -0.0005474696
            .sTMinD = 3.738408E-06
            .sTMinE = -1.0507511E-08
            .sTMinF = 1.063187E-11

        End With

        i = i + 1                 'station 98
        With tabCoefficientsNormales(i)
            ' Here 48.6667 is 48 degrees plus 40 minutes.
            .latitude = 48.6667
            ' Here -53.1167 is 53 degrees plus 7 minutes.
            .longitude = -53.1167
            .tMaxA = 2.2026513
            .tMaxB = -0.30461216
            .tMaxC = 0.004915866
            .tMaxD = -1.9603161E-05
            .tMaxE = 2.2894099E-08
            .tMinA = -5.50051
            .tMinB = -0.2250949
            .tMinC = 0.0037412115
            .tMinD = -1.4396387E-05
            .tMinE = 1.589562E-08
            .précA = 2.7584598
            .précB = 0.021062955
            .précC = -0.00035774652
            .précD = 1.7146646E-06
            .précE = -2.4361317E-09

            .sTMaxA = 0.95103353
            .sTMaxB = -0.005747321
            .sTMaxC = 6.268534E-05
            .sTMaxD = -1.3157123E-07
            .sTMaxE = -5.029504E-10
            .sTMaxF = 1.3995294E-12

            .sTMinA = 0.7103796
            .sTMinB = 0.019015176
            .sTMinC = -0.00042586846
            .sTMinD = 3.0690317E-06
            .sTMinE = -9.211643E-09
            .sTMinF = 9.933853E-12

        End With

        i = i + 1                 'station 99
        With tabCoefficientsNormales(i)
            ' Here 48.8333 is 48 degrees plus 50 minutes.
            .latitude = 48.8333
            ' Here -56.8667 is 56 degrees plus 52 minutes.
            .longitude = -56.8667
            .tMaxA = -1.0191867
            ' tMaxB is -0.33210775 here, the most negative tMaxB in the table. Station 91's
            ' -0.3307728 is the next.
            .tMaxB = -0.33210775
            .tMaxC = 0.0060091317
            .tMaxD = -2.5268097E-05
            .tMaxE = 3.080332E-08
            .tMinA = -9.80529
            .tMinB = -0.2546184
            .tMinC = 0.0048083174
            .tMinD = -1.9830451E-05
            .tMinE = 2.3444185E-08
            .précA = 3.9305882
            .précB = -0.029493518
            .précC = 0.00022176602
            .précD = -5.785337E-07
            .précE = 5.1953425E-10

            .sTMaxA = 0.979281
            .sTMaxB = 0.0042727003
            .sTMaxC = -0.00012576117
            .sTMaxD = 1.0129364E-06
            .sTMaxE = -3.3653769E-09
            .sTMaxF = 3.9811986E-12

            .sTMinA = 0.85960394
            .sTMinB = 0.025219502
            .sTMinC = -0.00050406856
            .sTMinD = 3.369282E-06
            .sTMinE = -9.560054E-09
            .sTMinF = 9.907362E-12

        End With

        i = i + 1                 'station 100
        With tabCoefficientsNormales(i)
            ' Here 48.95 is 48 degrees plus 57 minutes. Station 102 has the same latitude.
            .latitude = 48.95
            ' Here -57.95 is 57 degrees plus 57 minutes.
            .longitude = -57.95
            .tMaxA = 0.60830784
            .tMaxB = -0.2995061
            .tMaxC = 0.005474132
            .tMaxD = -2.2913862E-05
            .tMaxE = 2.7726331E-08
            .tMinA = -6.8921404
            .tMinB = -0.276577
            .tMinC = 0.0049363286
            .tMinD = -2.0249132E-05
            .tMinE = 2.4095673E-08
            ' précA is 5.497544 here, the largest précA in the table.
            .précA = 5.497544
            ' précB is -0.06344819 here, the most negative précB in the table, ahead of station
            ' 24's -0.04514969.
            .précB = -0.06344819
            .précC = 0.00045366798
            .précD = -1.3009309E-06
            .précE = 1.4437311E-09

            .sTMaxA = 0.92417663
            .sTMaxB = 0.008184944
            .sTMaxC = -0.0001478085
            .sTMaxD = 8.924265E-07
            .sTMaxE = -2.4055578E-09
            .sTMaxF = 2.4848385E-12

            .sTMinA = 0.7245878
            .sTMinB = 0.028382344
            .sTMinC = -0.0005525728
            .sTMinD = 3.723251E-06
            .sTMinE = -1.0660627E-08
            .sTMinF = 1.1083056E-11

        End With

        i = i + 1                 'station 101
        With tabCoefficientsNormales(i)
            ' Here 49.1667 is 49 degrees plus 10 minutes.
            .latitude = 49.1667
            ' Here -57.4333 is 57 degrees plus 26 minutes.
            .longitude = -57.4333
            .tMaxA = -0.24217045
            .tMaxB = -0.3069109
            .tMaxC = 0.0057203076
            .tMaxD = -2.4165032E-05
            .tMaxE = 2.9471199E-08
            .tMinA = -9.346451
            .tMinB = -0.26900378
            .tMinC = 0.0049103172
            .tMinD = -2.0189593E-05
            .tMinE = 2.3993405E-08
            .précA = 3.5573552
            .précB = -0.030525297
            .précC = 0.00025114347
            .précD = -6.539794E-07
            .précE = 5.1347326E-10

            .sTMaxA = 1.0008131
            .sTMaxB = 0.0028131616
            .sTMaxC = -7.620718E-05
            .sTMaxD = 5.549995E-07
            .sTMaxE = -1.7989872E-09
            .sTMaxF = 2.1774058E-12

            .sTMinA = 0.93653184
            .sTMinB = 0.030212825
            .sTMinC = -0.0006302692
            .sTMinD = 4.3538075E-06
            .sTMinE = -1.2636178E-08
            .sTMinF = 1.3262244E-11

        End With

        i = i + 1                 'station 102
        With tabCoefficientsNormales(i)
            .latitude = 48.95
            ' Here -54.5667 is 54 degrees plus 34 minutes.
            .longitude = -54.5667
            .tMaxA = 0.10428514
            .tMaxB = -0.30734682
            .tMaxC = 0.0055757067
            .tMaxD = -2.3372666E-05
            .tMaxE = 2.8363331E-08
            .tMinA = -9.209072
            .tMinB = -0.23083837
            .tMinC = 0.004359913
            .tMinD = -1.7862398E-05
            .tMinE = 2.0924759E-08
            .précA = 3.390411
            .précB = 0.010968544
            .précC = -0.0002153052
            .précD = 1.0037517E-06
            .précE = -1.343368E-09

            .sTMaxA = 1.1396053
            .sTMaxB = -0.006373727
            .sTMaxC = 6.745435E-05
            .sTMaxD = -2.7196603E-07
            .sTMaxE = 2.5320468E-10
            .sTMaxF = 3.0991038E-13

            .sTMinA = 0.8904409
            .sTMinB = 0.018592333
            .sTMinC = -0.0004060172
            .sTMinD = 2.8538861E-06
            .sTMinE = -8.463523E-09
            .sTMinF = 9.120752E-12

        End With

        i = i + 1                 'station 103
        With tabCoefficientsNormales(i)
            ' Here 48.9333 is 48 degrees plus 56 minutes.
            .latitude = 48.9333
            ' Here -55.6667 is 55 degrees plus 40 minutes.
            .longitude = -55.6667
            .tMaxA = 0.6651998
            .tMaxB = -0.3088226
            .tMaxC = 0.005733405
            .tMaxD = -2.4206634E-05
            .tMaxE = 2.9497032E-08
            .tMinA = -10.620098
            .tMinB = -0.2271846
            .tMinC = 0.0046176277
            .tMinD = -1.9387411E-05
            .tMinE = 2.315946E-08
            .précA = 3.0435283
            .précB = -0.003132328
            .précC = -2.4347875E-05
            .précD = 2.783329E-07
            .précE = -5.2343674E-10

            .sTMaxA = 1.095755
            .sTMaxB = -0.0039557246
            .sTMaxC = 2.768084E-05
            ' sTMaxD is 6.017918E-09 here, about a hundred times smaller than the E-07 of most
            ' blocks, so sTMaxE (-5.9421434E-10) is only about ten times smaller again.
            .sTMaxD = 6.017918E-09
            .sTMaxE = -5.9421434E-10
            .sTMaxF = 1.235041E-12

            .sTMinA = 1.0180815
            .sTMinB = 0.022569295
            .sTMinC = -0.0005073041
            .sTMinD = 3.5952999E-06
            .sTMinE = -1.0673649E-08
            .sTMinF = 1.1482362E-11

        End With

        i = i + 1                 'station 104
        With tabCoefficientsNormales(i)
            ' Here 47.4167 is 47 degrees plus 25 minutes.
            .latitude = 47.4167
            ' Here -53.8167 is 53 degrees plus 49 minutes.
            .longitude = -53.8167
            ' tMaxA is 3.0758688 here, the largest tMaxA in the table.
            .tMaxA = 3.0758688
            .tMaxB = -0.23748612
            .tMaxC = 0.004050586
            .tMaxD = -1.6150994E-05
            .tMaxE = 1.8587377E-08
            .tMinA = -5.118951
            .tMinB = -0.20972182
            .tMinC = 0.0036729905
            .tMinD = -1.4387776E-05
            .tMinE = 1.6078674E-08
            .précA = 4.1420946
            .précB = 0.0049411696
            .précC = -0.00027322356
            .précD = 1.6784355E-06
            .précE = -2.696263E-09

            .sTMaxA = 0.8910768
            .sTMaxB = 0.005627593
            .sTMaxC = -0.0001197073
            .sTMaxD = 6.5545316E-07
            .sTMaxE = -1.471216E-09
            .sTMaxF = 1.2683224E-12

            .sTMinA = 0.8160115
            .sTMinB = 0.02189093
            .sTMinC = -0.00048059865
            .sTMinD = 3.3619824E-06
            .sTMinE = -9.734171E-09
            .sTMinF = 1.0124748E-11

        End With

        i = i + 1                 'station 105
        With tabCoefficientsNormales(i)
            ' Here 49.45 is 49 degrees plus 27 minutes, the highest latitude in the table.
            .latitude = 49.45
            ' Here -56.1667 is 56 degrees plus 10 minutes.
            .longitude = -56.1667
            .tMaxA = -0.21043308
            .tMaxB = -0.30835524
            .tMaxC = 0.005647778
            .tMaxD = -2.359669E-05
            .tMaxE = 2.8444067E-08
            .tMinA = -12.241353
            .tMinB = -0.2003198
            .tMinC = 0.004300456
            .tMinD = -1.8103761E-05
            .tMinE = 2.150621E-08
            .précA = 2.6287262
            .précB = -0.019394597
            .précC = 0.0002077466
            .précD = -6.0997155E-07
            .précE = 4.9989884E-10

            .sTMaxA = 1.0566417
            .sTMaxB = -0.0037292307
            .sTMaxC = 1.661814E-05
            .sTMaxD = 1.3232368E-07
            .sTMaxE = -1.0438636E-09
            .sTMaxF = 1.7345146E-12

            .sTMinA = 1.1111712
            .sTMinB = 0.028107775
            .sTMinC = -0.00061649055
            .sTMinD = 4.3115924E-06
            .sTMinE = -1.2629438E-08
            .sTMinF = 1.3399024E-11

        End With

        i = i + 1                 'station 106
        With tabCoefficientsNormales(i)
            .latitude = 47.6167
            ' Here -52.7333 is 52 degrees plus 44 minutes. It is the least negative longitude in
            ' the table, so this station lies farthest east.
            .longitude = -52.7333
            .tMaxA = 2.4899416
            .tMaxB = -0.30000398
            .tMaxC = 0.0050181635
            .tMaxD = -2.0386424E-05
            .tMaxE = 2.4186004E-08
            .tMinA = -6.0145435
            .tMinB = -0.22752944
            .tMinC = 0.003920503
            .tMinD = -1.5527565E-05
            .tMinE = 1.7707778E-08
            .précA = 4.3473873
            .précB = 0.028062573
            .précC = -0.0005714231
            .précD = 2.830992E-06
            .précE = -4.044544E-09

            .sTMaxA = 1.0375454
            .sTMaxB = -0.0050600497
            .sTMaxC = 6.5845095E-05
            .sTMaxD = -3.403989E-07
            .sTMaxE = 6.0467203E-10
            .sTMaxF = -1.7546624E-13

            .sTMinA = 0.8196989
            .sTMinB = 0.013544062
            .sTMinC = -0.000322487
            .sTMinD = 2.370495E-06
            .sTMinE = -7.2108026E-09
            .sTMinF = 7.869069E-12

        End With

        ' Station 107 fills the last slot of the array. Any block added after this one needs the
        ' ReDim bound raised by the same count.
        i = i + 1                 'station 107
        ' This With fills slot 107, the upper bound that ReDim set. After its End With the sub
        ' returns, and every slot from 0 to 107 has been written once.
        With tabCoefficientsNormales(i)
            ' Here 46.9167 is 46 degrees plus 55 minutes.
            .latitude = 46.9167
            ' Here -55.3833 is 55 degrees plus 23 minutes.
            .longitude = -55.3833
            .tMaxA = 2.1243486
            .tMaxB = -0.22413956
            .tMaxC = 0.0037222728
            .tMaxD = -1.443898E-05
            .tMaxE = 1.608386E-08
            .tMinA = -5.171453
            .tMinB = -0.21525379
            .tMinC = 0.0036275222
            .tMinD = -1.4128532E-05
            .tMinE = 1.5805803E-08
            .précA = 4.1561275
            .précB = 0.014574524
            .précC = -0.00029864238
            .précD = 1.5680668E-06
            .précE = -2.353804E-09

            .sTMaxA = 0.78524387
            .sTMaxB = -0.0005453097
            .sTMaxC = -3.377028E-05
            .sTMaxD = 3.2102832E-07
            .sTMaxE = -1.1669639E-09
            .sTMaxF = 1.5237278E-12

            ' sTMinA is 0.7035935 here, the smallest sTMinA in the table, just below station 98's
            ' 0.7103796.
            .sTMinA = 0.7035935
            .sTMinB = 0.02030683
            .sTMinC = -0.0004260127
            .sTMinD = 2.8065533E-06
            .sTMinE = -7.609854E-09
            .sTMinF = 7.4412325E-12

        End With

    End Sub

End Module
