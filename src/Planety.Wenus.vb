' Fills row 3 of three parallel tables, tabplan1, tabplan2 and tabplan3, with 93 fixed numeric
' triples, one triple per second index from 1 to 93. The sub does no computation and reads
' nothing; it only assigns literals, so calling it again rewrites the same values. Whatever reads
' the tables must treat tabplan1(3, j), tabplan2(3, j) and tabplan3(3, j) as one record, because
' each j sets exactly one value in each array. The tables must already be allocated with bounds
' reaching (3, 93) before this runs.
Imports System.Math
Partial Module Planety

    ''' <summary>
    ''' Writes only cells whose first index is 3 and second index is 1 to 93, so other rows, element
    ''' (3, 0) and any index above 93 keep their values. If an array is Nothing or smaller than (3,
    ''' 93), the matching assignment throws, and the cells before it stay written.
    ''' </summary>
    Public Sub WczytajWenus()
        ' Row 1 has zeros in the second and third tables. The same pattern opens the runs at rows
        ' 25, 37 and 74 and also appears at rows 47, 63, 66 and 91, so a reader must accept a zero
        ' third value.
        tabplan1(3, 1) = 317614667
        tabplan2(3, 1) = 0
        tabplan3(3, 1) = 0
        ' In rows 2 to 24 the first value mostly falls from 1353968 down to 106. The third values
        ' here repeat throughout the sub, usually with fewer digits further down.
        tabplan1(3, 2) = 1353968
        tabplan2(3, 2) = 5.5931332
        tabplan3(3, 2) = 10213.2855462
        ' The third value is a multiple of row 2's: 2 × 10213.2855462 = 20426.5710924, which
        ' matches 20426.57109 to the digits given. Row 10 works the same way: 3 × 10213.2855462 =
        ' 30639.8566386, stored as 30639.8566.
        tabplan1(3, 3) = 89892
        tabplan2(3, 3) = 5.3065
        tabplan3(3, 3) = 20426.57109
        tabplan1(3, 4) = 5477
        tabplan2(3, 4) = 4.4163
        tabplan3(3, 4) = 7860.4194
        tabplan1(3, 5) = 3456
        tabplan2(3, 5) = 2.6996
        tabplan3(3, 5) = 11790.6291
        tabplan1(3, 6) = 2372
        tabplan2(3, 6) = 2.9938
        tabplan3(3, 6) = 3930.2097
        tabplan1(3, 7) = 1664
        tabplan2(3, 7) = 4.2502
        tabplan3(3, 7) = 1577.3435
        tabplan1(3, 8) = 1438
        tabplan2(3, 8) = 4.1575
        tabplan3(3, 8) = 9683.5946
        tabplan1(3, 9) = 1317
        tabplan2(3, 9) = 5.1867
        tabplan3(3, 9) = 26.2983
        tabplan1(3, 10) = 1201
        tabplan2(3, 10) = 6.1536
        tabplan3(3, 10) = 30639.8566
        tabplan1(3, 11) = 769
        tabplan2(3, 11) = 0.816
        tabplan3(3, 11) = 9437.763
        tabplan1(3, 12) = 761
        tabplan2(3, 12) = 1.95
        tabplan3(3, 12) = 529.691
        tabplan1(3, 13) = 708
        tabplan2(3, 13) = 1.065
        tabplan3(3, 13) = 775.523
        tabplan1(3, 14) = 585
        tabplan2(3, 14) = 3.998
        tabplan3(3, 14) = 191.448
        tabplan1(3, 15) = 500
        tabplan2(3, 15) = 4.123
        tabplan3(3, 15) = 15720.839
        tabplan1(3, 16) = 429
        tabplan2(3, 16) = 3.586
        tabplan3(3, 16) = 19367.189
        tabplan1(3, 17) = 327
        tabplan2(3, 17) = 5.677
        tabplan3(3, 17) = 5507.553
        tabplan1(3, 18) = 326
        tabplan2(3, 18) = 4.591
        tabplan3(3, 18) = 10404.734
        tabplan1(3, 19) = 232
        tabplan2(3, 19) = 3.163
        tabplan3(3, 19) = 9153.904
        tabplan1(3, 20) = 180
        tabplan2(3, 20) = 4.653
        tabplan3(3, 20) = 1109.379
        tabplan1(3, 21) = 155
        tabplan2(3, 21) = 5.57
        tabplan3(3, 21) = 19651.048
        tabplan1(3, 22) = 128
        tabplan2(3, 22) = 4.226
        tabplan3(3, 22) = 20.775
        tabplan1(3, 23) = 128
        tabplan2(3, 23) = 0.962
        tabplan3(3, 23) = 5661.332
        tabplan1(3, 24) = 106
        tabplan2(3, 24) = 1.537
        tabplan3(3, 24) = 801.821
        ' Row 25 starts a new run with a very large first value and zero companions. This literal
        ' is outside the Int32 range, so the target array's element type must be able to hold it.
        tabplan1(3, 25) = 1021352943053
        tabplan2(3, 25) = 0
        tabplan3(3, 25) = 0
        tabplan1(3, 26) = 95708
        tabplan2(3, 26) = 2.46424
        ' Row 26 carries the row 2 third value to five decimals (10213.28555). Equal frequencies
        ' are therefore not bit-identical across rows, and code must not compare them for exact
        ' equality.
        tabplan3(3, 26) = 10213.28555
        tabplan1(3, 27) = 14445
        tabplan2(3, 27) = 0.51625
        tabplan3(3, 27) = 20426.57109
        tabplan1(3, 28) = 213
        tabplan2(3, 28) = 1.795
        tabplan3(3, 28) = 30639.857
        tabplan1(3, 29) = 174
        tabplan2(3, 29) = 2.655
        tabplan3(3, 29) = 26.298
        tabplan1(3, 30) = 152
        tabplan2(3, 30) = 6.106
        tabplan3(3, 30) = 1577.3435
        tabplan1(3, 31) = 82
        tabplan2(3, 31) = 5.7
        tabplan3(3, 31) = 191.45
        tabplan1(3, 32) = 70
        tabplan2(3, 32) = 2.68
        tabplan3(3, 32) = 9437.76
        tabplan1(3, 33) = 52
        tabplan2(3, 33) = 3.6
        tabplan3(3, 33) = 775.52
        tabplan1(3, 34) = 38
        tabplan2(3, 34) = 1.03
        tabplan3(3, 34) = 529.69
        tabplan1(3, 35) = 30
        tabplan2(3, 35) = 1.25
        tabplan3(3, 35) = 5507.55
        tabplan1(3, 36) = 25
        tabplan2(3, 36) = 6.11
        tabplan3(3, 36) = 10404.73

        ' Rows 37 to 44 form a shorter run, again led by a row with zero second and third values.
        tabplan1(3, 37) = 54127
        tabplan2(3, 37) = 0
        tabplan3(3, 37) = 0
        tabplan1(3, 38) = 3891
        tabplan2(3, 38) = 0.3451
        tabplan3(3, 38) = 10213.2855
        tabplan1(3, 39) = 1338
        tabplan2(3, 39) = 2.0201
        tabplan3(3, 39) = 20426.5711
        tabplan1(3, 40) = 24
        tabplan2(3, 40) = 2.05
        tabplan3(3, 40) = 26.3
        tabplan1(3, 41) = 19
        tabplan2(3, 41) = 3.54
        tabplan3(3, 41) = 30639.86
        tabplan1(3, 42) = 10
        tabplan2(3, 42) = 3.97
        tabplan3(3, 42) = 775.52
        tabplan1(3, 43) = 7
        tabplan2(3, 43) = 1.52
        tabplan3(3, 43) = 1577.34
        tabplan1(3, 44) = 6
        tabplan2(3, 44) = 1
        tabplan3(3, 44) = 191.45

        ' Row 47, which closes the run of rows 45 to 47, has zero second and third values, so
        ' these zero rows are not always at the start of a run.
        tabplan1(3, 45) = 136
        tabplan2(3, 45) = 4.804
        tabplan3(3, 45) = 10213.286
        tabplan1(3, 46) = 78
        tabplan2(3, 46) = 3.67
        tabplan3(3, 46) = 20426.57
        tabplan1(3, 47) = 26
        tabplan2(3, 47) = 0
        tabplan3(3, 47) = 0

        ' Row 48 stands alone. It pairs a nonzero second value with a zero third value, as rows
        ' 51, 54, 70 and 88 do.
        tabplan1(3, 48) = 114
        tabplan2(3, 48) = 3.1416
        tabplan3(3, 48) = 0

        tabplan1(3, 49) = 3
        tabplan2(3, 49) = 5.21
        tabplan3(3, 49) = 20426.57
        tabplan1(3, 50) = 2
        tabplan2(3, 50) = 2.51
        tabplan3(3, 50) = 10213.29
        tabplan1(3, 51) = 1
        tabplan2(3, 51) = 3.14
        tabplan3(3, 51) = 0

        ' Rows 52 to 60 start with a large first value and a nonzero third value, unlike the
        ' zero-led runs.
        tabplan1(3, 52) = 5923638
        tabplan2(3, 52) = 0.2670278
        tabplan3(3, 52) = 10213.2855462
        tabplan1(3, 53) = 40108
        tabplan2(3, 53) = 1.14737
        tabplan3(3, 53) = 20426.57109
        tabplan1(3, 54) = 32815
        tabplan2(3, 54) = 3.14159
        tabplan3(3, 54) = 0
        tabplan1(3, 55) = 1011
        tabplan2(3, 55) = 1.0895
        tabplan3(3, 55) = 30639.8566
        tabplan1(3, 56) = 149
        tabplan2(3, 56) = 6.254
        tabplan3(3, 56) = 18073.705
        tabplan1(3, 57) = 138
        tabplan2(3, 57) = 0.86
        tabplan3(3, 57) = 1577.3435
        tabplan1(3, 58) = 130
        tabplan2(3, 58) = 3.672
        tabplan3(3, 58) = 9437.763
        tabplan1(3, 59) = 120
        tabplan2(3, 59) = 3.705
        tabplan3(3, 59) = 2352.866
        tabplan1(3, 60) = 108
        tabplan2(3, 60) = 4.539
        tabplan3(3, 60) = 22003.915

        ' Rows 61 to 73 mix nonzero rows with zero rows at 63 and 66. Their first values do not
        ' fall steadily: row 65 (22378) and row 69 (647) are larger than the rows just before
        ' them.
        tabplan1(3, 61) = 513348
        tabplan2(3, 61) = 1.803643
        tabplan3(3, 61) = 10213.285546
        tabplan1(3, 62) = 4380
        tabplan2(3, 62) = 3.3862
        tabplan3(3, 62) = 20426.5711
        tabplan1(3, 63) = 199
        tabplan2(3, 63) = 0
        tabplan3(3, 63) = 0
        tabplan1(3, 64) = 197
        tabplan2(3, 64) = 2.53
        tabplan3(3, 64) = 30639.857
        tabplan1(3, 65) = 22378
        tabplan2(3, 65) = 3.38509
        tabplan3(3, 65) = 10213.28555
        tabplan1(3, 66) = 282
        tabplan2(3, 66) = 0
        tabplan3(3, 66) = 0
        tabplan1(3, 67) = 173
        tabplan2(3, 67) = 5.256
        tabplan3(3, 67) = 20426.571
        tabplan1(3, 68) = 27
        tabplan2(3, 68) = 3.87
        tabplan3(3, 68) = 30639.86
        tabplan1(3, 69) = 647
        tabplan2(3, 69) = 4.992
        tabplan3(3, 69) = 10213.286
        tabplan1(3, 70) = 20
        tabplan2(3, 70) = 3.14
        tabplan3(3, 70) = 0
        tabplan1(3, 71) = 6
        tabplan2(3, 71) = 0.77
        tabplan3(3, 71) = 20426.57
        tabplan1(3, 72) = 3
        tabplan2(3, 72) = 5.44
        tabplan3(3, 72) = 30639.86
        tabplan1(3, 73) = 14
        tabplan2(3, 73) = 0.32
        tabplan3(3, 73) = 10213.29

        ' Row 74 is a single row of its own, a large first value with zeros.
        tabplan1(3, 74) = 72334821
        tabplan2(3, 74) = 0
        tabplan3(3, 74) = 0

        ' The third values in rows 75 to 85 recur from the rows 2 to 24 run, for example 7860.4194
        ' and 11790.6291 at rows 77 and 78.
        tabplan1(3, 75) = 489824
        tabplan2(3, 75) = 4.021518
        tabplan3(3, 75) = 10213.285546
        tabplan1(3, 76) = 1658
        tabplan2(3, 76) = 4.9021
        tabplan3(3, 76) = 20426.5711
        tabplan1(3, 77) = 1632
        tabplan2(3, 77) = 2.8455
        tabplan3(3, 77) = 7860.4194
        tabplan1(3, 78) = 1378
        tabplan2(3, 78) = 1.1285
        tabplan3(3, 78) = 11790.6291
        tabplan1(3, 79) = 498
        tabplan2(3, 79) = 2.587
        tabplan3(3, 79) = 9683.595
        tabplan1(3, 80) = 374
        tabplan2(3, 80) = 1.423
        tabplan3(3, 80) = 3930.21
        tabplan1(3, 81) = 264
        tabplan2(3, 81) = 5.529
        tabplan3(3, 81) = 9437.763
        tabplan1(3, 82) = 237
        tabplan2(3, 82) = 2.551
        tabplan3(3, 82) = 15720.839
        tabplan1(3, 83) = 222
        tabplan2(3, 83) = 2.013
        tabplan3(3, 83) = 19367.189
        tabplan1(3, 84) = 126
        tabplan2(3, 84) = 2.728
        tabplan3(3, 84) = 1577.3435
        tabplan1(3, 85) = 119
        tabplan2(3, 85) = 3.02
        tabplan3(3, 85) = 10404.734

        ' The last run, rows 86 to 93, again orders first values unevenly: row 89 (1407) and row
        ' 92 (50) are larger than the rows just before them.
        tabplan1(3, 86) = 34551
        tabplan2(3, 86) = 0.89199
        tabplan3(3, 86) = 10213.28555
        tabplan1(3, 87) = 234
        tabplan2(3, 87) = 1.772
        tabplan3(3, 87) = 20426.571
        tabplan1(3, 88) = 234
        tabplan2(3, 88) = 3.142
        tabplan3(3, 88) = 0
        tabplan1(3, 89) = 1407
        tabplan2(3, 89) = 5.0637
        tabplan3(3, 89) = 10213.2855
        tabplan1(3, 90) = 16
        tabplan2(3, 90) = 5.47
        tabplan3(3, 90) = 20426.57
        tabplan1(3, 91) = 13
        tabplan2(3, 91) = 0
        tabplan3(3, 91) = 0
        tabplan1(3, 92) = 50
        tabplan2(3, 92) = 3.22
        tabplan3(3, 92) = 10213.29
        ' Row 93 is the highest second index written, so any loop over this row of the tables that
        ' goes past 93 reads cells this sub leaves untouched.
        tabplan1(3, 93) = 1
        tabplan2(3, 93) = 0.92
        tabplan3(3, 93) = 10213.29

    End Sub

End Module
