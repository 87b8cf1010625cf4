''' <summary>
''' Loads a fixed table of numbers into row 2 of three shared arrays on Deklar. Column k of
''' tabplan1, tabplan2 and tabplan3 together forms one triple, for k from 1 to 155 with no gaps. The
''' module keeps no state of its own, because everything it produces lives in Deklar. So
''' WczytajMerkurego has to run before any code reads row 2, and those arrays must already be
''' dimensioned with upper bounds of at least 2 and 155, or the first assignment fails with an index
''' error. Calling it again rewrites identical values, and it touches no other row.
''' </summary>
Module Planety

    ''' <summary>
    ''' Takes no input and returns nothing; it writes 155 triples in six blank-line-separated
    ''' blocks: columns 1–38, 39–79, 80–93, 94–122, 123–135 and 136–155. Inserting or removing a row
    ''' shifts every later column number, so any code that relies on these positions has to change
    ''' with it. Within each run, tabplan1 never rises from one row to the next, and it jumps back
    ''' up where a new run begins.
    ''' </summary>
    Public Sub WczytajMerkurego()

        ' Column 1 opens the first block with its largest tabplan1 and zero in both tabplan2 and
        ' tabplan3. The same zero/zero shape marks the first row of the runs starting at columns
        ' 39, 55 and 123.
        Deklar.tabplan1(2, 1) = 440250710.0 : Deklar.tabplan2(2, 1) = 0.0 : Deklar.tabplan3(2, 1) = 0.0
        ' Many tabplan3 values in this file are whole multiples of the one here. For example,
        ' 26087.90314157 × 2 = 52175.80628314 (column 3) and × 3 = 78263.70942471 (column 4), up
        ' to × 9 ≈ 234791.13 (columns 54, 91 and 104). Copies of a multiple differ only in how
        ' many decimals they keep, such as 26087.9 in column 74.
        Deklar.tabplan1(2, 2) = 40989415.0 : Deklar.tabplan2(2, 2) = 1.48302034 : Deklar.tabplan3(2, 2) = 26087.90314157
        Deklar.tabplan1(2, 3) = 5046294.0 : Deklar.tabplan2(2, 3) = 4.4778549 : Deklar.tabplan3(2, 3) = 52175.8062831
        Deklar.tabplan1(2, 4) = 855347.0 : Deklar.tabplan2(2, 4) = 1.165203 : Deklar.tabplan3(2, 4) = 78263.709425
        Deklar.tabplan1(2, 5) = 165590.0 : Deklar.tabplan2(2, 5) = 4.119692 : Deklar.tabplan3(2, 5) = 104351.612566
        Deklar.tabplan1(2, 6) = 34562.0 : Deklar.tabplan2(2, 6) = 0.77931 : Deklar.tabplan3(2, 6) = 130439.51571
        Deklar.tabplan1(2, 7) = 7583.0 : Deklar.tabplan2(2, 7) = 3.7135 : Deklar.tabplan3(2, 7) = 156527.4188
        ' Not every tabplan3 is such a multiple: columns 8 (1109.3786), 9 (5661.332) and 20
        ' (955.6) carry other values. Columns 1–38 are ordered by falling tabplan1 alone, from
        ' 440250710 down to 106, whatever their tabplan3.
        Deklar.tabplan1(2, 8) = 3560.0 : Deklar.tabplan2(2, 8) = 1.512 : Deklar.tabplan3(2, 8) = 1109.3786
        Deklar.tabplan1(2, 9) = 1803.0 : Deklar.tabplan2(2, 9) = 4.1033 : Deklar.tabplan3(2, 9) = 5661.332
        Deklar.tabplan1(2, 10) = 1726.0 : Deklar.tabplan2(2, 10) = 0.3583 : Deklar.tabplan3(2, 10) = 182615.322
        Deklar.tabplan1(2, 11) = 1590.0 : Deklar.tabplan2(2, 11) = 2.9951 : Deklar.tabplan3(2, 11) = 25028.5212
        Deklar.tabplan1(2, 12) = 1365.0 : Deklar.tabplan2(2, 12) = 4.5992 : Deklar.tabplan3(2, 12) = 27197.2817
        Deklar.tabplan1(2, 13) = 1017.0 : Deklar.tabplan2(2, 13) = 0.8803 : Deklar.tabplan3(2, 13) = 31749.2352
        Deklar.tabplan1(2, 14) = 714.0 : Deklar.tabplan2(2, 14) = 1.541 : Deklar.tabplan3(2, 14) = 24978.525
        Deklar.tabplan1(2, 15) = 644.0 : Deklar.tabplan2(2, 15) = 5.303 : Deklar.tabplan3(2, 15) = 21535.95
        Deklar.tabplan1(2, 16) = 451.0 : Deklar.tabplan2(2, 16) = 6.05 : Deklar.tabplan3(2, 16) = 51116.424
        Deklar.tabplan1(2, 17) = 404.0 : Deklar.tabplan2(2, 17) = 3.282 : Deklar.tabplan3(2, 17) = 208703.225
        Deklar.tabplan1(2, 18) = 352.0 : Deklar.tabplan2(2, 18) = 5.242 : Deklar.tabplan3(2, 18) = 20426.571
        Deklar.tabplan1(2, 19) = 345.0 : Deklar.tabplan2(2, 19) = 2.792 : Deklar.tabplan3(2, 19) = 15874.618
        Deklar.tabplan1(2, 20) = 343.0 : Deklar.tabplan2(2, 20) = 5.765 : Deklar.tabplan3(2, 20) = 955.6
        Deklar.tabplan1(2, 21) = 339.0 : Deklar.tabplan2(2, 21) = 5.863 : Deklar.tabplan3(2, 21) = 25558.212
        Deklar.tabplan1(2, 22) = 325.0 : Deklar.tabplan2(2, 22) = 1.337 : Deklar.tabplan3(2, 22) = 53285.185
        Deklar.tabplan1(2, 23) = 273.0 : Deklar.tabplan2(2, 23) = 2.495 : Deklar.tabplan3(2, 23) = 529.691
        Deklar.tabplan1(2, 24) = 264.0 : Deklar.tabplan2(2, 24) = 3.917 : Deklar.tabplan3(2, 24) = 57837.138
        Deklar.tabplan1(2, 25) = 260.0 : Deklar.tabplan2(2, 25) = 0.987 : Deklar.tabplan3(2, 25) = 4551.953
        Deklar.tabplan1(2, 26) = 239.0 : Deklar.tabplan2(2, 26) = 0.113 : Deklar.tabplan3(2, 26) = 1059.382
        Deklar.tabplan1(2, 27) = 235.0 : Deklar.tabplan2(2, 27) = 0.267 : Deklar.tabplan3(2, 27) = 11322.664
        Deklar.tabplan1(2, 28) = 217.0 : Deklar.tabplan2(2, 28) = 0.66 : Deklar.tabplan3(2, 28) = 13521.751
        Deklar.tabplan1(2, 29) = 209.0 : Deklar.tabplan2(2, 29) = 2.092 : Deklar.tabplan3(2, 29) = 47623.853
        Deklar.tabplan1(2, 30) = 183.0 : Deklar.tabplan2(2, 30) = 2.629 : Deklar.tabplan3(2, 30) = 27043.503
        Deklar.tabplan1(2, 31) = 182.0 : Deklar.tabplan2(2, 31) = 2.434 : Deklar.tabplan3(2, 31) = 25661.305
        Deklar.tabplan1(2, 32) = 176.0 : Deklar.tabplan2(2, 32) = 4.536 : Deklar.tabplan3(2, 32) = 51066.428
        Deklar.tabplan1(2, 33) = 173.0 : Deklar.tabplan2(2, 33) = 2.452 : Deklar.tabplan3(2, 33) = 24498.83
        Deklar.tabplan1(2, 34) = 142.0 : Deklar.tabplan2(2, 34) = 3.36 : Deklar.tabplan3(2, 34) = 37410.567
        Deklar.tabplan1(2, 35) = 138.0 : Deklar.tabplan2(2, 35) = 0.291 : Deklar.tabplan3(2, 35) = 10213.286
        Deklar.tabplan1(2, 36) = 125.0 : Deklar.tabplan2(2, 36) = 3.721 : Deklar.tabplan3(2, 36) = 39609.655
        Deklar.tabplan1(2, 37) = 118.0 : Deklar.tabplan2(2, 37) = 2.781 : Deklar.tabplan3(2, 37) = 77204.327
        Deklar.tabplan1(2, 38) = 106.0 : Deklar.tabplan2(2, 38) = 4.206 : Deklar.tabplan3(2, 38) = 19804.827


        ' The second block begins here with the largest tabplan1 in the file, 2608814706223, and
        ' zeros beside it. This block holds four runs, each restarting tabplan1 high: columns
        ' 39–54, 55–64, 65–72 and 73–79.
        Deklar.tabplan1(2, 39) = 2608814706223.0 : Deklar.tabplan2(2, 39) = 0.0 : Deklar.tabplan3(2, 39) = 0.0
        Deklar.tabplan1(2, 40) = 1126008 : Deklar.tabplan2(2, 40) = 6.2170397 : Deklar.tabplan3(2, 40) = 26087.9031416
        Deklar.tabplan1(2, 41) = 303471 : Deklar.tabplan2(2, 41) = 3.055655 : Deklar.tabplan3(2, 41) = 52175.806283
        Deklar.tabplan1(2, 42) = 80538 : Deklar.tabplan2(2, 42) = 6.10455 : Deklar.tabplan3(2, 42) = 78263.709425
        ' From column 40 onward this run steps tabplan3 through 1×, 2×, 3×, 4×… of 26087.90314157;
        ' here 4 × 26087.90314157 = 104351.61256628, kept as 104351.61257.
        Deklar.tabplan1(2, 43) = 21245 : Deklar.tabplan2(2, 43) = 2.83532 : Deklar.tabplan3(2, 43) = 104351.61257
        Deklar.tabplan1(2, 44) = 5592 : Deklar.tabplan2(2, 44) = 5.8268 : Deklar.tabplan3(2, 44) = 130439.5157
        Deklar.tabplan1(2, 45) = 1472 : Deklar.tabplan2(2, 45) = 2.5185 : Deklar.tabplan3(2, 45) = 156527.4188
        Deklar.tabplan1(2, 46) = 388 : Deklar.tabplan2(2, 46) = 5.48 : Deklar.tabplan3(2, 46) = 182615.322
        Deklar.tabplan1(2, 47) = 352 : Deklar.tabplan2(2, 47) = 3.052 : Deklar.tabplan3(2, 47) = 1109.379
        Deklar.tabplan1(2, 48) = 103 : Deklar.tabplan2(2, 48) = 2.149 : Deklar.tabplan3(2, 48) = 208703.225
        Deklar.tabplan1(2, 49) = 94 : Deklar.tabplan2(2, 49) = 6.12 : Deklar.tabplan3(2, 49) = 27197.28
        ' Column 50 has tabplan2 = 0 but a non-zero tabplan3 (24978.525), unlike the zero/zero
        ' rows. So a zero in tabplan2 alone does not mark the start of a run.
        Deklar.tabplan1(2, 50) = 91 : Deklar.tabplan2(2, 50) = 0 : Deklar.tabplan3(2, 50) = 24978.525
        Deklar.tabplan1(2, 51) = 52 : Deklar.tabplan2(2, 51) = 5.62 : Deklar.tabplan3(2, 51) = 5661.33
        Deklar.tabplan1(2, 52) = 44 : Deklar.tabplan2(2, 52) = 4.57 : Deklar.tabplan3(2, 52) = 25028.52
        Deklar.tabplan1(2, 53) = 28 : Deklar.tabplan2(2, 53) = 3.04 : Deklar.tabplan3(2, 53) = 51066.43
        Deklar.tabplan1(2, 54) = 27 : Deklar.tabplan2(2, 54) = 5.09 : Deklar.tabplan3(2, 54) = 234791.13
        ' Column 55 restarts tabplan1 at 53050 with a zero/zero row. That run ends at column 64
        ' (tabplan1 = 12), whose tabplan3 of 208703.225 is 8 × 26087.90314157 ≈ 208703.22513.
        Deklar.tabplan1(2, 55) = 53050 : Deklar.tabplan2(2, 55) = 0.0 : Deklar.tabplan3(2, 55) = 0.0
        Deklar.tabplan1(2, 56) = 16904 : Deklar.tabplan2(2, 56) = 4.69072 : Deklar.tabplan3(2, 56) = 26087.90314
        Deklar.tabplan1(2, 57) = 7397 : Deklar.tabplan2(2, 57) = 1.3474 : Deklar.tabplan3(2, 57) = 52175.8063
        Deklar.tabplan1(2, 58) = 3018 : Deklar.tabplan2(2, 58) = 4.4564 : Deklar.tabplan3(2, 58) = 78263.7094
        Deklar.tabplan1(2, 59) = 1107 : Deklar.tabplan2(2, 59) = 1.2623 : Deklar.tabplan3(2, 59) = 104351.6126
        Deklar.tabplan1(2, 60) = 378 : Deklar.tabplan2(2, 60) = 4.32 : Deklar.tabplan3(2, 60) = 130439.516
        Deklar.tabplan1(2, 61) = 123 : Deklar.tabplan2(2, 61) = 1.069 : Deklar.tabplan3(2, 61) = 156527.419
        Deklar.tabplan1(2, 62) = 39 : Deklar.tabplan2(2, 62) = 4.08 : Deklar.tabplan3(2, 62) = 182615.32
        Deklar.tabplan1(2, 63) = 15 : Deklar.tabplan2(2, 63) = 4.63 : Deklar.tabplan3(2, 63) = 1109.38
        Deklar.tabplan1(2, 64) = 12 : Deklar.tabplan2(2, 64) = 0.79 : Deklar.tabplan3(2, 64) = 208703.225
        ' Run 65–72 lists its multiples out of order (2×, 1×, 3×, 4× of 26087.903). Its rows are
        ' sorted by tabplan1 (188, 142, 97, 44, …), not by tabplan3, which is why column 69, with
        ' tabplan3 = 0, sits in the middle.
        Deklar.tabplan1(2, 65) = 188 : Deklar.tabplan2(2, 65) = 0.035 : Deklar.tabplan3(2, 65) = 52175.806
        Deklar.tabplan1(2, 66) = 142 : Deklar.tabplan2(2, 66) = 3.125 : Deklar.tabplan3(2, 66) = 26087.903
        Deklar.tabplan1(2, 67) = 97 : Deklar.tabplan2(2, 67) = 3 : Deklar.tabplan3(2, 67) = 78263.71
        Deklar.tabplan1(2, 68) = 44 : Deklar.tabplan2(2, 68) = 6.02 : Deklar.tabplan3(2, 68) = 104351.61
        Deklar.tabplan1(2, 69) = 35 : Deklar.tabplan2(2, 69) = 0 : Deklar.tabplan3(2, 69) = 0.0
        Deklar.tabplan1(2, 70) = 18 : Deklar.tabplan2(2, 70) = 2.78 : Deklar.tabplan3(2, 70) = 130439.52
        Deklar.tabplan1(2, 71) = 7 : Deklar.tabplan2(2, 71) = 5.82 : Deklar.tabplan3(2, 71) = 156527.42
        Deklar.tabplan1(2, 72) = 3 : Deklar.tabplan2(2, 72) = 2.57 : Deklar.tabplan3(2, 72) = 182615.32
        ' Run 73–79 starts at 114 with tabplan3 = 0 and tabplan2 = 3.1416. The same tabplan2
        ' value, at varying precision, pairs with a zero tabplan3 in columns 79 (3.14), 82
        ' (3.1415927), 95 (3.141593), 122 and 149.
        Deklar.tabplan1(2, 73) = 114 : Deklar.tabplan2(2, 73) = 3.1416 : Deklar.tabplan3(2, 73) = 0.0
        Deklar.tabplan1(2, 74) = 3 : Deklar.tabplan2(2, 74) = 2.03 : Deklar.tabplan3(2, 74) = 26087.9
        Deklar.tabplan1(2, 75) = 2 : Deklar.tabplan2(2, 75) = 1.42 : Deklar.tabplan3(2, 75) = 78263.71
        Deklar.tabplan1(2, 76) = 2 : Deklar.tabplan2(2, 76) = 4.5 : Deklar.tabplan3(2, 76) = 52175.81
        Deklar.tabplan1(2, 77) = 1 : Deklar.tabplan2(2, 77) = 4.5 : Deklar.tabplan3(2, 77) = 104351.61
        Deklar.tabplan1(2, 78) = 1 : Deklar.tabplan2(2, 78) = 1.27 : Deklar.tabplan3(2, 78) = 130439.52
        Deklar.tabplan1(2, 79) = 1 : Deklar.tabplan2(2, 79) = 3.14 : Deklar.tabplan3(2, 79) = 0.0


        ' The third block, columns 80–93, is a single run with no zero/zero head row. It starts at
        ' 11737529 with tabplan3 = 1 × 26087.90314157. Its zero-tabplan3 row sits third, in column
        ' 82, because it is placed by its tabplan1 of 1222840.
        Deklar.tabplan1(2, 80) = 11737529 : Deklar.tabplan2(2, 80) = 1.98357499 : Deklar.tabplan3(2, 80) = 26087.90314157
        Deklar.tabplan1(2, 81) = 2388077 : Deklar.tabplan2(2, 81) = 5.0373896 : Deklar.tabplan3(2, 81) = 52175.8062831
        Deklar.tabplan1(2, 82) = 1222840 : Deklar.tabplan2(2, 82) = 3.1415927 : Deklar.tabplan3(2, 82) = 0.0
        Deklar.tabplan1(2, 83) = 543252 : Deklar.tabplan2(2, 83) = 1.796444 : Deklar.tabplan3(2, 83) = 78263.709425
        Deklar.tabplan1(2, 84) = 129779 : Deklar.tabplan2(2, 84) = 4.832325 : Deklar.tabplan3(2, 84) = 104351.612566
        Deklar.tabplan1(2, 85) = 31867 : Deklar.tabplan2(2, 85) = 1.58088 : Deklar.tabplan3(2, 85) = 130439.51571
        Deklar.tabplan1(2, 86) = 7963 : Deklar.tabplan2(2, 86) = 4.6097 : Deklar.tabplan3(2, 86) = 156527.4188
        Deklar.tabplan1(2, 87) = 2014 : Deklar.tabplan2(2, 87) = 1.3532 : Deklar.tabplan3(2, 87) = 182615.322
        Deklar.tabplan1(2, 88) = 514 : Deklar.tabplan2(2, 88) = 4.378 : Deklar.tabplan3(2, 88) = 208703.225
        Deklar.tabplan1(2, 89) = 209 : Deklar.tabplan2(2, 89) = 2.02 : Deklar.tabplan3(2, 89) = 24978.525
        Deklar.tabplan1(2, 90) = 208 : Deklar.tabplan2(2, 90) = 4.918 : Deklar.tabplan3(2, 90) = 27197.282
        Deklar.tabplan1(2, 91) = 132 : Deklar.tabplan2(2, 91) = 1.119 : Deklar.tabplan3(2, 91) = 234791.128
        Deklar.tabplan1(2, 92) = 121 : Deklar.tabplan2(2, 92) = 1.813 : Deklar.tabplan3(2, 92) = 53285.185
        Deklar.tabplan1(2, 93) = 100 : Deklar.tabplan2(2, 93) = 5.657 : Deklar.tabplan3(2, 93) = 20426.571


        ' The fourth block, columns 94–122, holds four runs starting at columns 94 (429151), 105
        ' (11831), 114 (235) and 121 (4). In each run the zero-tabplan3 row comes second (columns
        ' 95, 106, 115 and 122), again by tabplan1 order.
        Deklar.tabplan1(2, 94) = 429151 : Deklar.tabplan2(2, 94) = 3.501698 : Deklar.tabplan3(2, 94) = 26087.903142
        Deklar.tabplan1(2, 95) = 146234 : Deklar.tabplan2(2, 95) = 3.141593 : Deklar.tabplan3(2, 95) = 0.0
        Deklar.tabplan1(2, 96) = 22675 : Deklar.tabplan2(2, 96) = 0.01515 : Deklar.tabplan3(2, 96) = 52175.80628
        Deklar.tabplan1(2, 97) = 10895 : Deklar.tabplan2(2, 97) = 0.4854 : Deklar.tabplan3(2, 97) = 78263.709425
        Deklar.tabplan1(2, 98) = 6353 : Deklar.tabplan2(2, 98) = 3.4294 : Deklar.tabplan3(2, 98) = 104351.6126
        Deklar.tabplan1(2, 99) = 2496 : Deklar.tabplan2(2, 99) = 0.1605 : Deklar.tabplan3(2, 99) = 130439.5157
        Deklar.tabplan1(2, 100) = 860 : Deklar.tabplan2(2, 100) = 3.185 : Deklar.tabplan3(2, 100) = 156527.419
        Deklar.tabplan1(2, 101) = 278 : Deklar.tabplan2(2, 101) = 6.21 : Deklar.tabplan3(2, 101) = 182615.322
        Deklar.tabplan1(2, 102) = 86 : Deklar.tabplan2(2, 102) = 2.95 : Deklar.tabplan3(2, 102) = 208703.225
        Deklar.tabplan1(2, 103) = 28 : Deklar.tabplan2(2, 103) = 0.29 : Deklar.tabplan3(2, 103) = 27197.28
        Deklar.tabplan1(2, 104) = 26 : Deklar.tabplan2(2, 104) = 5.98 : Deklar.tabplan3(2, 104) = 234791.13
        Deklar.tabplan1(2, 105) = 11831 : Deklar.tabplan2(2, 105) = 4.79066 : Deklar.tabplan3(2, 105) = 26087.90314
        Deklar.tabplan1(2, 106) = 1914 : Deklar.tabplan2(2, 106) = 0 : Deklar.tabplan3(2, 106) = 0.0
        Deklar.tabplan1(2, 107) = 1045 : Deklar.tabplan2(2, 107) = 1.2122 : Deklar.tabplan3(2, 107) = 52175.8063
        Deklar.tabplan1(2, 108) = 266 : Deklar.tabplan2(2, 108) = 4.434 : Deklar.tabplan3(2, 108) = 78263.709
        Deklar.tabplan1(2, 109) = 170 : Deklar.tabplan2(2, 109) = 1.623 : Deklar.tabplan3(2, 109) = 104351.613
        Deklar.tabplan1(2, 110) = 96 : Deklar.tabplan2(2, 110) = 4.8 : Deklar.tabplan3(2, 110) = 130439.52
        Deklar.tabplan1(2, 111) = 45 : Deklar.tabplan2(2, 111) = 1.61 : Deklar.tabplan3(2, 111) = 156527.42
        Deklar.tabplan1(2, 112) = 18 : Deklar.tabplan2(2, 112) = 4.67 : Deklar.tabplan3(2, 112) = 182615.32
        Deklar.tabplan1(2, 113) = 7 : Deklar.tabplan2(2, 113) = 1.43 : Deklar.tabplan3(2, 113) = 208703.225
        ' The run from column 114 keeps only seven rows, 235 down to 2. Its tabplan3 values still
        ' climb by one multiple per row after the zero row: 2× in column 116, then up to 6×
        ' (156527.42) in column 120.
        Deklar.tabplan1(2, 114) = 235 : Deklar.tabplan2(2, 114) = 0.354 : Deklar.tabplan3(2, 114) = 26087.903
        Deklar.tabplan1(2, 115) = 161 : Deklar.tabplan2(2, 115) = 0 : Deklar.tabplan3(2, 115) = 0.0
        Deklar.tabplan1(2, 116) = 19 : Deklar.tabplan2(2, 116) = 4.36 : Deklar.tabplan3(2, 116) = 52175.81
        Deklar.tabplan1(2, 117) = 6 : Deklar.tabplan2(2, 117) = 2.51 : Deklar.tabplan3(2, 117) = 78263.71
        Deklar.tabplan1(2, 118) = 5 : Deklar.tabplan2(2, 118) = 6.14 : Deklar.tabplan3(2, 118) = 104351.61
        Deklar.tabplan1(2, 119) = 3 : Deklar.tabplan2(2, 119) = 3.12 : Deklar.tabplan3(2, 119) = 130439.52
        Deklar.tabplan1(2, 120) = 2 : Deklar.tabplan2(2, 120) = 6.27 : Deklar.tabplan3(2, 120) = 156527.42
        Deklar.tabplan1(2, 121) = 4 : Deklar.tabplan2(2, 121) = 1.75 : Deklar.tabplan3(2, 121) = 26087.9
        Deklar.tabplan1(2, 122) = 1 : Deklar.tabplan2(2, 122) = 3.14 : Deklar.tabplan3(2, 122) = 0.0


        ' The fifth block, columns 123–135, is one run led by the zero/zero row 39528272. Columns
        ' 130–135 mostly leave the multiple pattern (25028.521, 27197.282, 31749.235, …). Column
        ' 132 is the exception: 182615.322 (7 × 26087.90314157 ≈ 182615.32199) is slotted in by
        ' its tabplan1 of 202.
        Deklar.tabplan1(2, 123) = 39528272 : Deklar.tabplan2(2, 123) = 0 : Deklar.tabplan3(2, 123) = 0
        Deklar.tabplan1(2, 124) = 7834132 : Deklar.tabplan2(2, 124) = 6.1923372 : Deklar.tabplan3(2, 124) = 26087.9031416
        Deklar.tabplan1(2, 125) = 795526 : Deklar.tabplan2(2, 125) = 2.959897 : Deklar.tabplan3(2, 125) = 52175.806283
        Deklar.tabplan1(2, 126) = 121282 : Deklar.tabplan2(2, 126) = 6.010642 : Deklar.tabplan3(2, 126) = 78263.709425
        Deklar.tabplan1(2, 127) = 21922 : Deklar.tabplan2(2, 127) = 2.7782 : Deklar.tabplan3(2, 127) = 104351.61257
        Deklar.tabplan1(2, 128) = 4354 : Deklar.tabplan2(2, 128) = 5.8289 : Deklar.tabplan3(2, 128) = 130439.5157
        Deklar.tabplan1(2, 129) = 918 : Deklar.tabplan2(2, 129) = 2.597 : Deklar.tabplan3(2, 129) = 156527.419
        Deklar.tabplan1(2, 130) = 290 : Deklar.tabplan2(2, 130) = 1.424 : Deklar.tabplan3(2, 130) = 25028.521
        Deklar.tabplan1(2, 131) = 260 : Deklar.tabplan2(2, 131) = 3.028 : Deklar.tabplan3(2, 131) = 27197.282
        Deklar.tabplan1(2, 132) = 202 : Deklar.tabplan2(2, 132) = 5.647 : Deklar.tabplan3(2, 132) = 182615.322
        Deklar.tabplan1(2, 133) = 201 : Deklar.tabplan2(2, 133) = 5.592 : Deklar.tabplan3(2, 133) = 31749.235
        Deklar.tabplan1(2, 134) = 142 : Deklar.tabplan2(2, 134) = 6.253 : Deklar.tabplan3(2, 134) = 24978.525
        Deklar.tabplan1(2, 135) = 100 : Deklar.tabplan2(2, 135) = 3.734 : Deklar.tabplan3(2, 135) = 21535.95


        ' The last block, columns 136–155, has three runs starting at columns 136 (217348), 144
        ' (3118) and 151 (33). Its zero-tabplan3 rows fall in column 140, mid-run, and column 149,
        ' near the end of the second run. Both are still placed by falling tabplan1.
        Deklar.tabplan1(2, 136) = 217348 : Deklar.tabplan2(2, 136) = 4.656172 : Deklar.tabplan3(2, 136) = 26087.903142
        Deklar.tabplan1(2, 137) = 44142 : Deklar.tabplan2(2, 137) = 1.42386 : Deklar.tabplan3(2, 137) = 52175.80628
        Deklar.tabplan1(2, 138) = 10094 : Deklar.tabplan2(2, 138) = 4.47466 : Deklar.tabplan3(2, 138) = 78263.709425
        Deklar.tabplan1(2, 139) = 2433 : Deklar.tabplan2(2, 139) = 1.2423 : Deklar.tabplan3(2, 139) = 104351.6126
        Deklar.tabplan1(2, 140) = 1624 : Deklar.tabplan2(2, 140) = 0 : Deklar.tabplan3(2, 140) = 0
        Deklar.tabplan1(2, 141) = 604 : Deklar.tabplan2(2, 141) = 4.293 : Deklar.tabplan3(2, 141) = 130439.516
        Deklar.tabplan1(2, 142) = 153 : Deklar.tabplan2(2, 142) = 1.061 : Deklar.tabplan3(2, 142) = 156527.419
        Deklar.tabplan1(2, 143) = 39 : Deklar.tabplan2(2, 143) = 4.11 : Deklar.tabplan3(2, 143) = 182615.32
        ' Column 144 restarts tabplan1 at 3118, below the 39 that ended the previous run's column
        ' 143. Only the drop-then-rise pattern between rows, not the absolute size, separates runs
        ' within a block.
        Deklar.tabplan1(2, 144) = 3118 : Deklar.tabplan2(2, 144) = 3.0823 : Deklar.tabplan3(2, 144) = 26087.9031
        Deklar.tabplan1(2, 145) = 1245 : Deklar.tabplan2(2, 145) = 6.1518 : Deklar.tabplan3(2, 145) = 52175.8063
        Deklar.tabplan1(2, 146) = 425 : Deklar.tabplan2(2, 146) = 2.926 : Deklar.tabplan3(2, 146) = 78263.709
        Deklar.tabplan1(2, 147) = 136 : Deklar.tabplan2(2, 147) = 5.98 : Deklar.tabplan3(2, 147) = 104351.613
        Deklar.tabplan1(2, 148) = 42 : Deklar.tabplan2(2, 148) = 2.75 : Deklar.tabplan3(2, 148) = 130439.52
        Deklar.tabplan1(2, 149) = 22 : Deklar.tabplan2(2, 149) = 3.14 : Deklar.tabplan3(2, 149) = 0
        Deklar.tabplan1(2, 150) = 13 : Deklar.tabplan2(2, 150) = 5.8 : Deklar.tabplan3(2, 150) = 156527.42
        ' Columns 151–155 close the table with tabplan1 falling 33, 24, 12, 5, 2 across 1× to 5×
        ' of 26087.9. Column 155 is the highest index this routine fills, so it sets nothing
        ' beyond that column in row 2.
        Deklar.tabplan1(2, 151) = 33 : Deklar.tabplan2(2, 151) = 1.68 : Deklar.tabplan3(2, 151) = 26087.9
        Deklar.tabplan1(2, 152) = 24 : Deklar.tabplan2(2, 152) = 4.63 : Deklar.tabplan3(2, 152) = 52175.81
        Deklar.tabplan1(2, 153) = 12 : Deklar.tabplan2(2, 153) = 1.39 : Deklar.tabplan3(2, 153) = 78263.71
        Deklar.tabplan1(2, 154) = 5 : Deklar.tabplan2(2, 154) = 4.44 : Deklar.tabplan3(2, 154) = 104351.61
        Deklar.tabplan1(2, 155) = 2 : Deklar.tabplan2(2, 155) = 1.21 : Deklar.tabplan3(2, 155) = 130439.52
    End Sub


End Module
