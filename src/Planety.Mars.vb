''' <summary>
''' Fills row 4 of the three parallel arrays tabplan1, tabplan2 and tabplan3 with a fixed table of
''' 302 numeric triples, one triple per second index from 1 to 302, and leaves every other row
''' alone. The shared second index ties the arrays together: tabplan1 holds a leading number,
''' tabplan2 a value from 0 to about 6.14, and tabplan3 a number that is often a sum or multiple of
''' a few recurring base values. The triples fall into 19 contiguous labelled blocks, MARS_1_A_1
''' through MARS_3_B_2, whose start and end indices are stored nowhere, so code reading the arrays
''' can only tell the blocks apart by position. The arrays must already accept index 4 in the first
''' dimension and 302 in the second before this runs, or the first out-of-range write throws
''' IndexOutOfRangeException.
''' </summary>
Module Planety
    ''' <summary>
    ''' Takes no arguments and returns nothing; its only effect is the 906 assignments below. Each
    ''' one stores a literal and none depends on another, so their order does not change the result,
    ''' and calling the method again rewrites the same constants into row 4.
    ''' </summary>
    Sub WczytajMarsa()
        '---------------------------------------------------------
        ' MARS_1_A_1
        tabplan1(4, 1) = 620347712
        ' This first triple pairs a large tabplan1 value with zero in both tabplan2 and tabplan3.
        ' The same zero-zero pattern recurs at indices 70, 117, 153, 173, 204, 207, 210 and 257,
        ' while at 161, 169, 188, 197, 286 and 297 tabplan3 is zero but tabplan2 is about 3.14.
        tabplan2(4, 1) = 0
        tabplan3(4, 1) = 0

        ' From here on tabplan3 keeps returning to 3340.6124267 and its multiples: 2 ×
        ' 3340.6124267 = 6681.2248534 at the next index, 3 × gives 10021.8372801 (stored as
        ' 10021.83728), and 4 × and 5 × give 13362.4497068 and 16703.0621335, matching indices 9
        ' and 25.
        tabplan1(4, 2) = 18656368
        tabplan2(4, 2) = 5.050371
        tabplan3(4, 2) = 3340.6124267

        tabplan1(4, 3) = 1108217
        tabplan2(4, 3) = 5.4009984
        tabplan3(4, 3) = 6681.2248534

        ' Within each labelled block tabplan1 never increases from one index to the next, though
        ' ties occur, such as 833 and 833 at indices 27 and 28. All 19 blocks keep this order, so
        ' an edited or inserted triple that broke it would be the only exception in the method.
        tabplan1(4, 4) = 91798
        tabplan2(4, 4) = 5.75479
        tabplan3(4, 4) = 10021.83728

        ' Small tabplan3 values combine with the base value: 3340.6124 + 3.5231 = 3344.1355 and
        ' 3340.6124 − 3.5231 = 3337.0893, which are exactly the tabplan3 values stored at indices
        ' 17 and 16.
        tabplan1(4, 5) = 27745
        tabplan2(4, 5) = 5.9705
        tabplan3(4, 5) = 3.52312

        ' 2810.92146 is a second base: doubled it gives 5621.84292, stored as 5621.8429 at index
        ' 10, and tripled it gives 8432.76438, stored as 8432.764 at index 33.
        tabplan1(4, 6) = 12316
        tabplan2(4, 6) = 0.84956
        tabplan3(4, 6) = 2810.92146

        tabplan1(4, 7) = 10610
        tabplan2(4, 7) = 2.93959
        tabplan3(4, 7) = 2281.2305

        ' The tiny tabplan3 of 0.0173 matches the spacing of the equal pair at indices 27 and 28,
        ' whose tabplan3 values 3340.63 and 3340.595 sit about 0.0176 above and 0.0174 below
        ' 3340.6124.
        tabplan1(4, 8) = 8927
        tabplan2(4, 8) = 4.157
        tabplan3(4, 8) = 0.0173

        tabplan1(4, 9) = 8716
        tabplan2(4, 9) = 6.1101
        tabplan3(4, 9) = 13362.4497

        tabplan1(4, 10) = 7775
        tabplan2(4, 10) = 3.3397
        tabplan3(4, 10) = 5621.8429

        tabplan1(4, 11) = 6798
        tabplan2(4, 11) = 0.3646
        tabplan3(4, 11) = 398.149

        ' 2942.4634 is the sum of two neighbouring tabplan3 values in this block: 398.149 at index
        ' 11 plus 2544.3144 at index 13.
        tabplan1(4, 12) = 4161
        tabplan2(4, 12) = 0.2281
        tabplan3(4, 12) = 2942.4634

        tabplan1(4, 13) = 3575
        tabplan2(4, 13) = 1.6619
        tabplan3(4, 13) = 2544.3144

        tabplan1(4, 14) = 3075
        tabplan2(4, 14) = 0.857
        tabplan3(4, 14) = 191.4483

        ' Likewise 0.0673 matches the pair at indices 46 and 47, both with tabplan1 274, whose
        ' tabplan3 values 3340.545 and 3340.68 lie about 0.067 below and 0.068 above 3340.6124.
        tabplan1(4, 15) = 2938
        tabplan2(4, 15) = 6.0789
        tabplan3(4, 15) = 0.0673

        tabplan1(4, 16) = 2628
        tabplan2(4, 16) = 0.6481
        tabplan3(4, 16) = 3337.0893

        tabplan1(4, 17) = 2580
        tabplan2(4, 17) = 0.03
        tabplan3(4, 17) = 3344.1355

        tabplan1(4, 18) = 2389
        tabplan2(4, 18) = 5.039
        tabplan3(4, 18) = 796.298

        tabplan1(4, 19) = 1799
        tabplan2(4, 19) = 0.6563
        tabplan3(4, 19) = 529.691

        tabplan1(4, 20) = 1546
        tabplan2(4, 20) = 2.9158
        tabplan3(4, 20) = 1751.5395

        tabplan1(4, 21) = 1528
        tabplan2(4, 21) = 1.1498
        tabplan3(4, 21) = 6151.5339

        tabplan1(4, 22) = 1286
        tabplan2(4, 22) = 3.068
        tabplan3(4, 22) = 2146.1654

        tabplan1(4, 23) = 1264
        tabplan2(4, 23) = 3.6228
        tabplan3(4, 23) = 5092.152

        tabplan1(4, 24) = 1025
        tabplan2(4, 24) = 3.6933
        tabplan3(4, 24) = 8962.4553

        tabplan1(4, 25) = 892
        tabplan2(4, 25) = 0.183
        tabplan3(4, 25) = 16703.062

        tabplan1(4, 26) = 859
        tabplan2(4, 26) = 2.401
        tabplan3(4, 26) = 2914.014

        tabplan1(4, 27) = 833
        tabplan2(4, 27) = 4.495
        tabplan3(4, 27) = 3340.63

        tabplan1(4, 28) = 833
        tabplan2(4, 28) = 2.464
        tabplan3(4, 28) = 3340.595

        tabplan1(4, 29) = 749
        tabplan2(4, 29) = 3.822
        tabplan3(4, 29) = 155.42

        tabplan1(4, 30) = 724
        tabplan2(4, 30) = 0.675
        tabplan3(4, 30) = 3738.761

        tabplan1(4, 31) = 713
        tabplan2(4, 31) = 3.663
        tabplan3(4, 31) = 1059.382

        tabplan1(4, 32) = 655
        tabplan2(4, 32) = 0.489
        tabplan3(4, 32) = 3127.313

        tabplan1(4, 33) = 636
        tabplan2(4, 33) = 2.922
        tabplan3(4, 33) = 8432.764

        tabplan1(4, 34) = 553
        tabplan2(4, 34) = 4.475
        tabplan3(4, 34) = 1748.016

        tabplan1(4, 35) = 550
        tabplan2(4, 35) = 3.81
        tabplan3(4, 35) = 0.98

        tabplan1(4, 36) = 472
        tabplan2(4, 36) = 3.625
        tabplan3(4, 36) = 1194.447

        tabplan1(4, 37) = 426
        tabplan2(4, 37) = 0.554
        tabplan3(4, 37) = 6283.076

        tabplan1(4, 38) = 415
        tabplan2(4, 38) = 0.497
        tabplan3(4, 38) = 213.299

        tabplan1(4, 39) = 312
        tabplan2(4, 39) = 0.999
        tabplan3(4, 39) = 6677.702

        tabplan1(4, 40) = 307
        tabplan2(4, 40) = 0.381
        tabplan3(4, 40) = 6684.748

        tabplan1(4, 41) = 302
        tabplan2(4, 41) = 4.486
        tabplan3(4, 41) = 3532.061

        tabplan1(4, 42) = 299
        tabplan2(4, 42) = 2.783
        tabplan3(4, 42) = 6254.627

        tabplan1(4, 43) = 293
        tabplan2(4, 43) = 4.221
        tabplan3(4, 43) = 20.775

        tabplan1(4, 44) = 284
        tabplan2(4, 44) = 5.769
        tabplan3(4, 44) = 3149.164

        tabplan1(4, 45) = 281
        tabplan2(4, 45) = 5.882
        tabplan3(4, 45) = 1349.867

        tabplan1(4, 46) = 274
        tabplan2(4, 46) = 0.542
        tabplan3(4, 46) = 3340.545

        tabplan1(4, 47) = 274
        tabplan2(4, 47) = 0.134
        tabplan3(4, 47) = 3340.68

        tabplan1(4, 48) = 239
        tabplan2(4, 48) = 5.372
        tabplan3(4, 48) = 4136.91

        ' 3333.499 equals 3340.6124 − 7.114, the tabplan3 of index 61, and 3870.303 at the next
        ' index equals 3340.6124 + 529.691, the tabplan3 of index 19.
        tabplan1(4, 49) = 236
        tabplan2(4, 49) = 5.755
        tabplan3(4, 49) = 3333.499

        tabplan1(4, 50) = 231
        tabplan2(4, 50) = 1.282
        tabplan3(4, 50) = 3870.303

        tabplan1(4, 51) = 221
        tabplan2(4, 51) = 3.505
        tabplan3(4, 51) = 382.897

        tabplan1(4, 52) = 204
        tabplan2(4, 52) = 2.821
        tabplan3(4, 52) = 1221.849

        tabplan1(4, 53) = 193
        tabplan2(4, 53) = 3.357
        tabplan3(4, 53) = 3.59

        tabplan1(4, 54) = 189
        tabplan2(4, 54) = 1.491
        tabplan3(4, 54) = 9492.146

        tabplan1(4, 55) = 179
        tabplan2(4, 55) = 1.006
        tabplan3(4, 55) = 951.718

        tabplan1(4, 56) = 174
        tabplan2(4, 56) = 2.414
        tabplan3(4, 56) = 553.569

        tabplan1(4, 57) = 172
        tabplan2(4, 57) = 0.439
        tabplan3(4, 57) = 5486.778

        tabplan1(4, 58) = 160
        tabplan2(4, 58) = 3.949
        tabplan3(4, 58) = 4562.461

        tabplan1(4, 59) = 144
        tabplan2(4, 59) = 1.419
        tabplan3(4, 59) = 135.065

        tabplan1(4, 60) = 140
        tabplan2(4, 60) = 3.326
        tabplan3(4, 60) = 2700.715

        tabplan1(4, 61) = 138
        tabplan2(4, 61) = 4.301
        tabplan3(4, 61) = 7.114

        tabplan1(4, 62) = 131
        tabplan2(4, 62) = 4.045
        tabplan3(4, 62) = 12303.068

        tabplan1(4, 63) = 128
        tabplan2(4, 63) = 2.208
        tabplan3(4, 63) = 1592.596

        tabplan1(4, 64) = 128
        tabplan2(4, 64) = 1.807
        tabplan3(4, 64) = 5088.629

        tabplan1(4, 65) = 117
        tabplan2(4, 65) = 3.128
        tabplan3(4, 65) = 7903.073

        tabplan1(4, 66) = 113
        tabplan2(4, 66) = 3.701
        tabplan3(4, 66) = 1589.073

        tabplan1(4, 67) = 110
        tabplan2(4, 67) = 1.052
        tabplan3(4, 67) = 242.729

        tabplan1(4, 68) = 105
        tabplan2(4, 68) = 0.785
        tabplan3(4, 68) = 8827.39

        ' Index 69 closes the first block, so MARS_1_A_1 spans 69 triples; the next block begins
        ' at 70 with no gap, and every block that follows is likewise contiguous up to 302.
        tabplan1(4, 69) = 100
        tabplan2(4, 69) = 3.243
        tabplan3(4, 69) = 11773.377

        '----------------------------------------------------------------
        ' MARS_1_A_2
        tabplan1(4, 70) = 334085627474.0#
        ' The # suffix makes 334085627474.0 a Double literal. The number is far above the Integer
        ' maximum of 2147483647, is the largest tabplan1 value in the method, and is about 539
        ' times the leading 620347712 of the previous block.
        tabplan2(4, 70) = 0
        tabplan3(4, 70) = 0

        ' This block reuses tabplan3 values from the first one with different tabplan1 and
        ' tabplan2 values: 3340.6124267 pairs here with 1458227 and 3.6042605, against 18656368
        ' and 5.050371 at index 2. A tabplan3 value can therefore occur once per block, and a
        ' triple's block is known only from its index.
        tabplan1(4, 71) = 1458227
        tabplan2(4, 71) = 3.6042605
        tabplan3(4, 71) = 3340.6124267

        tabplan1(4, 72) = 164901
        tabplan2(4, 72) = 3.926313
        tabplan3(4, 72) = 6681.224853

        tabplan1(4, 73) = 19963
        tabplan2(4, 73) = 4.26594
        tabplan3(4, 73) = 10021.83728

        tabplan1(4, 74) = 3452
        tabplan2(4, 74) = 4.7321
        tabplan3(4, 74) = 3.5231

        tabplan1(4, 75) = 2485
        tabplan2(4, 75) = 4.6128
        tabplan3(4, 75) = 13362.4497

        tabplan1(4, 76) = 842
        tabplan2(4, 76) = 4.459
        tabplan3(4, 76) = 2281.2305

        tabplan1(4, 77) = 538
        tabplan2(4, 77) = 5.016
        tabplan3(4, 77) = 398.149

        tabplan1(4, 78) = 521
        tabplan2(4, 78) = 4.994
        tabplan3(4, 78) = 3344.1355

        tabplan1(4, 79) = 433
        tabplan2(4, 79) = 2.561
        tabplan3(4, 79) = 191.448

        tabplan1(4, 80) = 430
        tabplan2(4, 80) = 5.316
        tabplan3(4, 80) = 155.42

        tabplan1(4, 81) = 382
        tabplan2(4, 81) = 3.539
        tabplan3(4, 81) = 796.298

        tabplan1(4, 82) = 314
        tabplan2(4, 82) = 4.963
        tabplan3(4, 82) = 16703.062

        tabplan1(4, 83) = 283
        tabplan2(4, 83) = 3.16
        tabplan3(4, 83) = 2544.314

        tabplan1(4, 84) = 206
        tabplan2(4, 84) = 4.569
        tabplan3(4, 84) = 2146.165

        tabplan1(4, 85) = 169
        tabplan2(4, 85) = 1.329
        tabplan3(4, 85) = 3337.089

        tabplan1(4, 86) = 158
        tabplan2(4, 86) = 4.185
        tabplan3(4, 86) = 1751.5395

        tabplan1(4, 87) = 134
        tabplan2(4, 87) = 2.233
        tabplan3(4, 87) = 0.98

        tabplan1(4, 88) = 134
        tabplan2(4, 88) = 5.974
        tabplan3(4, 88) = 1748.016

        tabplan1(4, 89) = 118
        tabplan2(4, 89) = 6.024
        tabplan3(4, 89) = 6151.534

        tabplan1(4, 90) = 117
        tabplan2(4, 90) = 2.213
        tabplan3(4, 90) = 1059.382

        tabplan1(4, 91) = 114
        tabplan2(4, 91) = 2.129
        tabplan3(4, 91) = 1194.447

        tabplan1(4, 92) = 114
        tabplan2(4, 92) = 5.428
        tabplan3(4, 92) = 3738.761

        tabplan1(4, 93) = 91
        tabplan2(4, 93) = 1.1
        tabplan3(4, 93) = 1349.87

        tabplan1(4, 94) = 85
        tabplan2(4, 94) = 3.91
        tabplan3(4, 94) = 553.57

        tabplan1(4, 95) = 83
        tabplan2(4, 95) = 5.3
        tabplan3(4, 95) = 6684.75

        tabplan1(4, 96) = 81
        tabplan2(4, 96) = 4.43
        tabplan3(4, 96) = 529.69

        tabplan1(4, 97) = 80
        tabplan2(4, 97) = 2.25
        tabplan3(4, 97) = 8962.46

        tabplan1(4, 98) = 73
        tabplan2(4, 98) = 2.5
        tabplan3(4, 98) = 951.72

        tabplan1(4, 99) = 73
        tabplan2(4, 99) = 5.84
        tabplan3(4, 99) = 242.73

        tabplan1(4, 100) = 71
        tabplan2(4, 100) = 3.86
        tabplan3(4, 100) = 2914.01

        tabplan1(4, 101) = 68
        tabplan2(4, 101) = 5.02
        tabplan3(4, 101) = 382.9

        tabplan1(4, 102) = 65
        tabplan2(4, 102) = 1.02
        tabplan3(4, 102) = 3340.6

        tabplan1(4, 103) = 65
        tabplan2(4, 103) = 3.05
        tabplan3(4, 103) = 3340.63

        tabplan1(4, 104) = 62
        tabplan2(4, 104) = 4.15
        tabplan3(4, 104) = 3149.16

        tabplan1(4, 105) = 57
        tabplan2(4, 105) = 3.89
        tabplan3(4, 105) = 4136.91

        tabplan1(4, 106) = 48
        tabplan2(4, 106) = 4.87
        tabplan3(4, 106) = 213.3

        tabplan1(4, 107) = 48
        tabplan2(4, 107) = 1.18
        tabplan3(4, 107) = 3333.5

        ' 3185.19 first appears here and equals 3340.6124 − 155.42, the tabplan3 at index 80; it
        ' comes back in later blocks at indices 134, 159 and 290.
        tabplan1(4, 108) = 47
        tabplan2(4, 108) = 1.31
        tabplan3(4, 108) = 3185.19

        tabplan1(4, 109) = 41
        tabplan2(4, 109) = 0.71
        tabplan3(4, 109) = 1592.6

        tabplan1(4, 110) = 40
        tabplan2(4, 110) = 2.73
        tabplan3(4, 110) = 7.11

        ' 20043.67 is 6 × 3340.6124267 = 20043.6746, the largest tabplan3 in the whole table; it
        ' appears again only at index 142.
        tabplan1(4, 111) = 40
        tabplan2(4, 111) = 5.32
        tabplan3(4, 111) = 20043.67

        tabplan1(4, 112) = 33
        tabplan2(4, 112) = 5.41
        tabplan3(4, 112) = 6283.08

        tabplan1(4, 113) = 28
        tabplan2(4, 113) = 0.05
        tabplan3(4, 113) = 9492.15

        tabplan1(4, 114) = 27
        tabplan2(4, 114) = 3.89
        tabplan3(4, 114) = 1221.85

        tabplan1(4, 115) = 27
        tabplan2(4, 115) = 5.11
        ' Index 115 closes MARS_1_A_2, which holds 46 triples from 70 onward.
        tabplan3(4, 115) = 2700.715

        '-------------------------------------------------------
        ' MARS_1_A_3

        tabplan1(4, 116) = 58016
        ' In this block the zero-zero triple comes second, at index 117, because its 54188 is
        ' smaller than the 58016 before it; a zero-zero triple holds no fixed slot and sits where
        ' the descending tabplan1 order puts it.
        tabplan2(4, 116) = 2.04979
        tabplan3(4, 116) = 3340.61243

        tabplan1(4, 117) = 54188
        tabplan2(4, 117) = 0
        tabplan3(4, 117) = 0

        tabplan1(4, 118) = 13908
        tabplan2(4, 118) = 2.45742
        tabplan3(4, 118) = 6681.22485

        tabplan1(4, 119) = 2465
        tabplan2(4, 119) = 2.8
        tabplan3(4, 119) = 10021.8373

        tabplan1(4, 120) = 398
        tabplan2(4, 120) = 3.141
        tabplan3(4, 120) = 13362.45

        tabplan1(4, 121) = 222
        tabplan2(4, 121) = 3.194
        tabplan3(4, 121) = 3.523

        tabplan1(4, 122) = 121
        tabplan2(4, 122) = 0.543
        tabplan3(4, 122) = 155.42

        tabplan1(4, 123) = 62
        tabplan2(4, 123) = 3.49
        tabplan3(4, 123) = 16703.06

        tabplan1(4, 124) = 54
        tabplan2(4, 124) = 3.54
        tabplan3(4, 124) = 3344.14

        tabplan1(4, 125) = 34
        tabplan2(4, 125) = 6
        tabplan3(4, 125) = 2281.23

        tabplan1(4, 126) = 32
        tabplan2(4, 126) = 4.14
        tabplan3(4, 126) = 191.45

        tabplan1(4, 127) = 30
        tabplan2(4, 127) = 2
        tabplan3(4, 127) = 796.3

        tabplan1(4, 128) = 23
        tabplan2(4, 128) = 4.33
        tabplan3(4, 128) = 242.73

        tabplan1(4, 129) = 22
        tabplan2(4, 129) = 3.45
        tabplan3(4, 129) = 398.15

        tabplan1(4, 130) = 20
        tabplan2(4, 130) = 5.42
        tabplan3(4, 130) = 553.57

        tabplan1(4, 131) = 16
        tabplan2(4, 131) = 0.66
        tabplan3(4, 131) = 0.98

        tabplan1(4, 132) = 16
        tabplan2(4, 132) = 6.11
        tabplan3(4, 132) = 2146.17

        tabplan1(4, 133) = 16
        tabplan2(4, 133) = 1.22
        tabplan3(4, 133) = 1748.02

        tabplan1(4, 134) = 15
        tabplan2(4, 134) = 6.1
        tabplan3(4, 134) = 3185.19

        tabplan1(4, 135) = 14
        tabplan2(4, 135) = 4.02
        tabplan3(4, 135) = 951.72

        tabplan1(4, 136) = 14
        tabplan2(4, 136) = 2.62
        tabplan3(4, 136) = 1349.87

        tabplan1(4, 137) = 13
        tabplan2(4, 137) = 0.6
        tabplan3(4, 137) = 1194.45

        tabplan1(4, 138) = 12
        tabplan2(4, 138) = 3.86
        tabplan3(4, 138) = 6684.75

        tabplan1(4, 139) = 11
        tabplan2(4, 139) = 4.72
        tabplan3(4, 139) = 2544.31

        tabplan1(4, 140) = 10
        tabplan2(4, 140) = 0.25
        tabplan3(4, 140) = 382.9

        tabplan1(4, 141) = 9
        tabplan2(4, 141) = 0.68
        tabplan3(4, 141) = 1059.38

        tabplan1(4, 142) = 9
        tabplan2(4, 142) = 3.83
        tabplan3(4, 142) = 20043.67

        tabplan1(4, 143) = 9
        tabplan2(4, 143) = 3.88
        tabplan3(4, 143) = 3738.76

        tabplan1(4, 144) = 8
        tabplan2(4, 144) = 5.46
        tabplan3(4, 144) = 1751.54

        tabplan1(4, 145) = 7
        tabplan2(4, 145) = 2.58
        tabplan3(4, 145) = 3149.16

        tabplan1(4, 146) = 7
        tabplan2(4, 146) = 2.38
        tabplan3(4, 146) = 4136.91

        tabplan1(4, 147) = 6
        tabplan2(4, 147) = 5.48
        tabplan3(4, 147) = 1592.6

        tabplan1(4, 148) = 6
        ' 3097.88 equals 3340.6124 − 242.73, the tabplan3 value at index 128 of the same block;
        ' index 148 closes MARS_1_A_3 after 33 triples.
        tabplan2(4, 148) = 2.34
        tabplan3(4, 148) = 3097.88

        '-----------------------------------------------
        ' MARS_1_B_1

        tabplan1(4, 149) = 1482
        ' tabplan3 is written with fewer decimals as tabplan1 shrinks: the base value is
        ' 3340.6124267 in the leading triples but 3340.6124 here, and 3340.612 or 3340.61 in later
        ' small ones. The literals are stored as written, and these four triples carry 1 × to 4 ×
        ' the base value in order.
        tabplan2(4, 149) = 0.4443
        tabplan3(4, 149) = 3340.6124

        tabplan1(4, 150) = 662
        tabplan2(4, 150) = 0.885
        tabplan3(4, 150) = 6681.225

        tabplan1(4, 151) = 188
        tabplan2(4, 151) = 1.288
        tabplan3(4, 151) = 10021.837

        tabplan1(4, 152) = 41
        tabplan2(4, 152) = 1.65
        tabplan3(4, 152) = 13362.45

        '-----------------------------------------------
        ' MARS_1_B_2

        tabplan1(4, 153) = 26
        ' The block from 153 to 160 opens with its zero-zero triple, and every tabplan1 value from
        ' here to 170 is below 30. The remaining blocks of the first group hold 8, 5, 3 and 2
        ' triples.
        tabplan2(4, 153) = 0
        tabplan3(4, 153) = 0

        tabplan1(4, 154) = 23
        tabplan2(4, 154) = 2.05
        tabplan3(4, 154) = 155.42

        tabplan1(4, 155) = 10
        tabplan2(4, 155) = 1.58
        tabplan3(4, 155) = 3.52

        tabplan1(4, 156) = 8
        tabplan2(4, 156) = 2
        tabplan3(4, 156) = 16703.06

        tabplan1(4, 157) = 5
        tabplan2(4, 157) = 2.82
        tabplan3(4, 157) = 242.73

        tabplan1(4, 158) = 4
        tabplan2(4, 158) = 2.02
        tabplan3(4, 158) = 3344.14

        tabplan1(4, 159) = 3
        tabplan2(4, 159) = 4.59
        tabplan3(4, 159) = 3185.19

        tabplan1(4, 160) = 3
        tabplan2(4, 160) = 0.65
        tabplan3(4, 160) = 553.57

        '-----------------------------------------------
        ' MARS_1_B_3

        tabplan1(4, 161) = 114
        ' 3.1416 is π rounded to four decimals. Other triples whose tabplan3 is zero carry π as
        ' 3.14 or 3.14159, so matching on one exact tabplan2 value would miss some of them.
        tabplan2(4, 161) = 3.1416
        tabplan3(4, 161) = 0

        tabplan1(4, 162) = 29
        tabplan2(4, 162) = 5.64
        tabplan3(4, 162) = 6681.22

        tabplan1(4, 163) = 24
        tabplan2(4, 163) = 5.14
        tabplan3(4, 163) = 3340.61

        tabplan1(4, 164) = 11
        tabplan2(4, 164) = 6.03
        tabplan3(4, 164) = 10021.84

        tabplan1(4, 165) = 3
        tabplan2(4, 165) = 0.13
        tabplan3(4, 165) = 13362.45

        '--------------------------------------------------
        ' MARS_1_C_1

        tabplan1(4, 166) = 3
        ' The two MARS_1_C blocks hold the smallest tabplan1 values, from 3 down to 1. They close
        ' the first group at index 170, which thus spans eight blocks.
        tabplan2(4, 166) = 3.56
        tabplan3(4, 166) = 155.42

        tabplan1(4, 167) = 1
        tabplan2(4, 167) = 0.49
        tabplan3(4, 167) = 16703.06

        tabplan1(4, 168) = 1
        tabplan2(4, 168) = 1.32
        tabplan3(4, 168) = 242.73

        '----------------------------------------------------
        ' MARS_1_C_2
        tabplan1(4, 169) = 1
        tabplan2(4, 169) = 3.14
        tabplan3(4, 169) = 0

        tabplan1(4, 170) = 1
        tabplan2(4, 170) = 4.04
        tabplan3(4, 170) = 6681.22

        '---------------------------------------------------------
        ' MARS_2_A_1
        tabplan1(4, 171) = 3197135
        ' The second group spans indices 171 to 209 in six blocks; its first block again opens
        ' with the base tabplan3 value written at full precision, like the large blocks of the
        ' first group.
        tabplan2(4, 171) = 3.7683204
        tabplan3(4, 171) = 3340.6124267

        tabplan1(4, 172) = 298033
        tabplan2(4, 172) = 4.10617
        tabplan3(4, 172) = 6681.224853

        tabplan1(4, 173) = 289105
        ' The zero-zero triple is third here because 289105 falls just below the 298033 at index
        ' 172.
        tabplan2(4, 173) = 0
        tabplan3(4, 173) = 0

        tabplan1(4, 174) = 31366
        tabplan2(4, 174) = 4.44651
        tabplan3(4, 174) = 10021.83728

        tabplan1(4, 175) = 3484
        tabplan2(4, 175) = 4.7881
        tabplan3(4, 175) = 13362.4497

        ' Indices 176 and 177 share tabplan1 443, and their tabplan3 values 3344.1355 and 3337.089
        ' are the base value plus and minus 3.5231.
        tabplan1(4, 176) = 443
        tabplan2(4, 176) = 5.026
        tabplan3(4, 176) = 3344.1355

        tabplan1(4, 177) = 443
        tabplan2(4, 177) = 5.652
        tabplan3(4, 177) = 3337.089

        tabplan1(4, 178) = 399
        tabplan2(4, 178) = 5.131
        tabplan3(4, 178) = 16703.062

        tabplan1(4, 179) = 293
        tabplan2(4, 179) = 3.793
        tabplan3(4, 179) = 2281.2305

        tabplan1(4, 180) = 182
        tabplan2(4, 180) = 6.136
        tabplan3(4, 180) = 6151.534

        tabplan1(4, 181) = 163
        tabplan2(4, 181) = 4.264
        tabplan3(4, 181) = 529.691

        tabplan1(4, 182) = 160
        tabplan2(4, 182) = 2.232
        tabplan3(4, 182) = 1059.382

        tabplan1(4, 183) = 149
        tabplan2(4, 183) = 2.165
        tabplan3(4, 183) = 5621.843

        ' Indices 184 and 185 repeat the 3340.595 and 3340.63 pair from the first block, here with
        ' equal tabplan1 143.
        tabplan1(4, 184) = 143
        tabplan2(4, 184) = 1.182
        tabplan3(4, 184) = 3340.595

        tabplan1(4, 185) = 143
        tabplan2(4, 185) = 3.213
        tabplan3(4, 185) = 3340.63

        tabplan1(4, 186) = 139
        tabplan2(4, 186) = 2.418
        tabplan3(4, 186) = 8962.455

        '----------------------------------------------------
        ' MARS_2_A_2

        tabplan1(4, 187) = 350069
        ' 350069 leads this block of nine triples, and the π triple (14116, tabplan2 3.14159)
        ' comes second in the descending tabplan1 order.
        tabplan2(4, 187) = 5.368478
        tabplan3(4, 187) = 3340.612427

        tabplan1(4, 188) = 14116
        tabplan2(4, 188) = 3.14159
        tabplan3(4, 188) = 0

        tabplan1(4, 189) = 9671
        tabplan2(4, 189) = 5.4788
        tabplan3(4, 189) = 6681.2249

        tabplan1(4, 190) = 1472
        tabplan2(4, 190) = 3.2021
        tabplan3(4, 190) = 10021.8373

        tabplan1(4, 191) = 426
        tabplan2(4, 191) = 3.408
        tabplan3(4, 191) = 13362.45

        tabplan1(4, 192) = 102
        tabplan2(4, 192) = 0.776
        tabplan3(4, 192) = 3337.089

        tabplan1(4, 193) = 79
        tabplan2(4, 193) = 3.72
        tabplan3(4, 193) = 16703.06

        tabplan1(4, 194) = 33
        tabplan2(4, 194) = 3.46
        tabplan3(4, 194) = 5621.84

        tabplan1(4, 195) = 26
        tabplan2(4, 195) = 2.48
        tabplan3(4, 195) = 2281.23

        '------------------------------------------------------
        ' MARS_2_A_3
        tabplan1(4, 196) = 16727
        ' In this block of seven triples, tabplan3 runs 3340.61243, 6681.225, 13362.45 and then
        ' 10021.84. The multiples come out of order because position follows tabplan1 (26 before
        ' 21), not tabplan3.
        tabplan2(4, 196) = 0.60221
        tabplan3(4, 196) = 3340.61243

        tabplan1(4, 197) = 4987
        tabplan2(4, 197) = 3.1416
        tabplan3(4, 197) = 0

        tabplan1(4, 198) = 302
        tabplan2(4, 198) = 3.559
        tabplan3(4, 198) = 6681.225

        tabplan1(4, 199) = 26
        tabplan2(4, 199) = 1.9
        tabplan3(4, 199) = 13362.45

        tabplan1(4, 200) = 21
        tabplan2(4, 200) = 0.92
        tabplan3(4, 200) = 10021.84

        tabplan1(4, 201) = 12
        tabplan2(4, 201) = 2.24
        tabplan3(4, 201) = 3337.09

        tabplan1(4, 202) = 8
        tabplan2(4, 202) = 2.25
        tabplan3(4, 202) = 16703.06

        '-----------------------------------------------------
        ' MARS_2_B_1
        tabplan1(4, 203) = 607
        ' MARS_2_B_1 holds four triples and MARS_2_B_2 two; both keep their zero-zero triple in
        ' the descending tabplan1 order, second here and first in the next block.
        tabplan2(4, 203) = 1.981
        tabplan3(4, 203) = 3340.612

        tabplan1(4, 204) = 43
        tabplan2(4, 204) = 0
        tabplan3(4, 204) = 0

        tabplan1(4, 205) = 14
        tabplan2(4, 205) = 1.8
        tabplan3(4, 205) = 6681.22

        tabplan1(4, 206) = 3
        tabplan2(4, 206) = 3.45
        tabplan3(4, 206) = 10021.84

        '-----------------------------------------------------
        ' MARS_2_B_2
        tabplan1(4, 207) = 13
        tabplan2(4, 207) = 0
        tabplan3(4, 207) = 0

        tabplan1(4, 208) = 11
        tabplan2(4, 208) = 3.46
        tabplan3(4, 208) = 3340.61

        '-------------------------------------------------------
        ' MARS_2_C
        tabplan1(4, 209) = 1
        ' MARS_2_C is the only block with a single triple, and the only label without a trailing
        ' number. It ends the second group at index 209.
        tabplan2(4, 209) = 0.5
        tabplan3(4, 209) = 6681.22

        '-------------------------------------------------------
        ' MARS_3_A_1
        tabplan1(4, 210) = 153033488
        ' The third group opens at index 210 with its zero-zero triple first, 153033488, followed
        ' by 14184953 at the base value. It runs to index 302 in five blocks.
        tabplan2(4, 210) = 0
        tabplan3(4, 210) = 0

        tabplan1(4, 211) = 14184953
        tabplan2(4, 211) = 3.47971284
        tabplan3(4, 211) = 3340.6124267

        tabplan1(4, 212) = 660776
        tabplan2(4, 212) = 3.817834
        tabplan3(4, 212) = 6681.224853

        tabplan1(4, 213) = 46179
        tabplan2(4, 213) = 4.15595
        tabplan3(4, 213) = 10021.83728

        tabplan1(4, 214) = 8110
        ' 2810.9215 recurs here as a base, with its double 5621.8429 at the next index and
        ' 8432.764 at index 229.
        tabplan2(4, 214) = 5.5596
        tabplan3(4, 214) = 2810.9215

        tabplan1(4, 215) = 7485
        tabplan2(4, 215) = 1.7724
        tabplan3(4, 215) = 5621.8429

        tabplan1(4, 216) = 5523
        tabplan2(4, 216) = 1.3644
        tabplan3(4, 216) = 2281.2305

        tabplan1(4, 217) = 3825
        tabplan2(4, 217) = 4.4941
        tabplan3(4, 217) = 13362.4497

        tabplan1(4, 218) = 2484
        ' As in the first block, 2942.4634 equals 398.149 (index 223) plus 2544.3144 (index 219),
        ' although the two addends sit in a different order here.
        tabplan2(4, 218) = 4.9255
        tabplan3(4, 218) = 2942.4634

        tabplan1(4, 219) = 2307
        tabplan2(4, 219) = 0.0908
        tabplan3(4, 219) = 2544.3144

        tabplan1(4, 220) = 1999
        tabplan2(4, 220) = 5.3606
        tabplan3(4, 220) = 3337.0893

        tabplan1(4, 221) = 1960
        tabplan2(4, 221) = 4.7425
        tabplan3(4, 221) = 3344.1355

        tabplan1(4, 222) = 1167
        tabplan2(4, 222) = 2.1126
        tabplan3(4, 222) = 5092.152

        tabplan1(4, 223) = 1103
        tabplan2(4, 223) = 5.0091
        tabplan3(4, 223) = 398.149

        tabplan1(4, 224) = 992
        tabplan2(4, 224) = 5.839
        tabplan3(4, 224) = 6151.534

        tabplan1(4, 225) = 899
        tabplan2(4, 225) = 4.408
        tabplan3(4, 225) = 529.691

        tabplan1(4, 226) = 807
        tabplan2(4, 226) = 2.102
        tabplan3(4, 226) = 1059.382

        tabplan1(4, 227) = 798
        tabplan2(4, 227) = 3.448
        tabplan3(4, 227) = 796.298

        tabplan1(4, 228) = 741
        tabplan2(4, 228) = 1.499
        tabplan3(4, 228) = 2146.165

        tabplan1(4, 229) = 726
        tabplan2(4, 229) = 1.245
        tabplan3(4, 229) = 8432.764

        tabplan1(4, 230) = 692
        tabplan2(4, 230) = 2.134
        tabplan3(4, 230) = 8962.455

        tabplan1(4, 231) = 633
        tabplan2(4, 231) = 0.894
        tabplan3(4, 231) = 3340.595

        tabplan1(4, 232) = 633
        tabplan2(4, 232) = 2.924
        tabplan3(4, 232) = 3340.63

        tabplan1(4, 233) = 630
        tabplan2(4, 233) = 1.287
        tabplan3(4, 233) = 1751.5395

        tabplan1(4, 234) = 574
        tabplan2(4, 234) = 0.829
        tabplan3(4, 234) = 2914.014

        tabplan1(4, 235) = 526
        tabplan2(4, 235) = 5.383
        tabplan3(4, 235) = 3738.761

        tabplan1(4, 236) = 473
        tabplan2(4, 236) = 5.199
        tabplan3(4, 236) = 3127.313

        tabplan1(4, 237) = 348
        tabplan2(4, 237) = 4.832
        tabplan3(4, 237) = 16703.062

        tabplan1(4, 238) = 284
        tabplan2(4, 238) = 2.907
        tabplan3(4, 238) = 3532.061

        tabplan1(4, 239) = 280
        tabplan2(4, 239) = 5.257
        tabplan3(4, 239) = 6283.076

        tabplan1(4, 240) = 276
        tabplan2(4, 240) = 1.218
        tabplan3(4, 240) = 6254.627

        tabplan1(4, 241) = 275
        tabplan2(4, 241) = 2.908
        tabplan3(4, 241) = 1748.016

        ' 5884.927 is 2 × 2942.4634 = 5884.9268.
        tabplan1(4, 242) = 270
        tabplan2(4, 242) = 3.764
        tabplan3(4, 242) = 5884.927

        tabplan1(4, 243) = 239
        tabplan2(4, 243) = 2.037
        tabplan3(4, 243) = 1194.447

        tabplan1(4, 244) = 234
        tabplan2(4, 244) = 5.105
        tabplan3(4, 244) = 5486.778

        ' 6872.673 equals 6681.2249 + 191.4483, twice the base plus the small tabplan3 of index
        ' 247.
        tabplan1(4, 245) = 228
        tabplan2(4, 245) = 3.255
        tabplan3(4, 245) = 6872.673

        tabplan1(4, 246) = 223
        tabplan2(4, 246) = 4.199
        tabplan3(4, 246) = 3149.164

        tabplan1(4, 247) = 219
        tabplan2(4, 247) = 5.583
        tabplan3(4, 247) = 191.448

        tabplan1(4, 248) = 208
        tabplan2(4, 248) = 5.255
        tabplan3(4, 248) = 3340.545

        tabplan1(4, 249) = 208
        tabplan2(4, 249) = 4.846
        tabplan3(4, 249) = 3340.68

        tabplan1(4, 250) = 186
        tabplan2(4, 250) = 5.699
        tabplan3(4, 250) = 6677.702

        tabplan1(4, 251) = 183
        tabplan2(4, 251) = 5.081
        tabplan3(4, 251) = 6684.748

        tabplan1(4, 252) = 179
        tabplan2(4, 252) = 4.184
        tabplan3(4, 252) = 3333.499

        tabplan1(4, 253) = 176
        tabplan2(4, 253) = 5.953
        tabplan3(4, 253) = 3870.303

        tabplan1(4, 254) = 164
        ' 4136.91 equals 3340.6124 + 796.298, the tabplan3 of index 227; index 254 closes
        ' MARS_3_A_1 after 45 triples.
        tabplan2(4, 254) = 3.799
        tabplan3(4, 254) = 4136.91

        '------------------------------------------------
        ' MARS_3_A_2
        tabplan1(4, 255) = 1107433
        ' MARS_3_A_2 holds 27 triples, 255 to 281, opening with the base value and its double
        ' before its zero-zero triple at 257.
        tabplan2(4, 255) = 2.0325052
        tabplan3(4, 255) = 3340.6124267

        tabplan1(4, 256) = 103176
        tabplan2(4, 256) = 2.370718
        tabplan3(4, 256) = 6681.224853

        tabplan1(4, 257) = 12877
        tabplan2(4, 257) = 0
        tabplan3(4, 257) = 0

        tabplan1(4, 258) = 10816
        tabplan2(4, 258) = 2.70888
        tabplan3(4, 258) = 10021.83728

        tabplan1(4, 259) = 1195
        tabplan2(4, 259) = 3.047
        tabplan3(4, 259) = 13362.4497

        tabplan1(4, 260) = 439
        tabplan2(4, 260) = 2.888
        tabplan3(4, 260) = 2281.2305

        tabplan1(4, 261) = 396
        tabplan2(4, 261) = 3.423
        tabplan3(4, 261) = 3344.1355

        tabplan1(4, 262) = 183
        tabplan2(4, 262) = 1.584
        tabplan3(4, 262) = 2544.314

        tabplan1(4, 263) = 136
        tabplan2(4, 263) = 3.385
        tabplan3(4, 263) = 16703.062

        tabplan1(4, 264) = 128
        tabplan2(4, 264) = 6.043
        tabplan3(4, 264) = 3337.089

        tabplan1(4, 265) = 128
        tabplan2(4, 265) = 0.63
        tabplan3(4, 265) = 1059.382

        tabplan1(4, 266) = 127
        tabplan2(4, 266) = 1.954
        tabplan3(4, 266) = 796.298

        tabplan1(4, 267) = 118
        tabplan2(4, 267) = 2.998
        tabplan3(4, 267) = 2146.165

        tabplan1(4, 268) = 88
        tabplan2(4, 268) = 3.42
        tabplan3(4, 268) = 398.15

        tabplan1(4, 269) = 83
        tabplan2(4, 269) = 3.86
        tabplan3(4, 269) = 3738.76

        tabplan1(4, 270) = 76
        tabplan2(4, 270) = 4.45
        tabplan3(4, 270) = 6151.53

        tabplan1(4, 271) = 72
        tabplan2(4, 271) = 2.76
        tabplan3(4, 271) = 529.69

        tabplan1(4, 272) = 67
        tabplan2(4, 272) = 2.55
        tabplan3(4, 272) = 1751.54

        tabplan1(4, 273) = 66
        tabplan2(4, 273) = 4.41
        tabplan3(4, 273) = 1748.02

        tabplan1(4, 274) = 58
        tabplan2(4, 274) = 0.54
        tabplan3(4, 274) = 1194.45

        tabplan1(4, 275) = 54
        tabplan2(4, 275) = 0.68
        tabplan3(4, 275) = 8962.46

        tabplan1(4, 276) = 51
        tabplan2(4, 276) = 3.73
        tabplan3(4, 276) = 6684.75

        tabplan1(4, 277) = 49
        ' The equal pair here, 49 and 49, carries tabplan3 3340.6 and 3340.63, whereas the
        ' matching pair in the first block is written 3340.595 and 3340.63.
        tabplan2(4, 277) = 5.73
        tabplan3(4, 277) = 3340.6

        tabplan1(4, 278) = 49
        tabplan2(4, 278) = 1.48
        tabplan3(4, 278) = 3340.63

        tabplan1(4, 279) = 48
        tabplan2(4, 279) = 2.58
        tabplan3(4, 279) = 3149.16

        tabplan1(4, 280) = 48
        tabplan2(4, 280) = 2.29
        tabplan3(4, 280) = 2914.01

        tabplan1(4, 281) = 39
        tabplan2(4, 281) = 2.32
        tabplan3(4, 281) = 4136.91

        '---------------------------------------------------
        ' MARS_3_A_3
        tabplan1(4, 282) = 44242
        ' 44242 leads the 11 triples from 282 to 292, which run through 1 × to 4 × the base value
        ' before the π triple at 286.
        tabplan2(4, 282) = 0.47931
        tabplan3(4, 282) = 3340.61243

        tabplan1(4, 283) = 8138
        tabplan2(4, 283) = 0.87
        tabplan3(4, 283) = 6681.2249

        tabplan1(4, 284) = 1275
        tabplan2(4, 284) = 1.2259
        tabplan3(4, 284) = 10021.8373

        tabplan1(4, 285) = 187
        tabplan2(4, 285) = 1.573
        tabplan3(4, 285) = 13362.45

        tabplan1(4, 286) = 52
        ' The π triple falls fifth here because its tabplan1 of 52 sits between 187 and 41.
        tabplan2(4, 286) = 3.14
        tabplan3(4, 286) = 0

        tabplan1(4, 287) = 41
        tabplan2(4, 287) = 1.97
        tabplan3(4, 287) = 3344.14

        tabplan1(4, 288) = 27
        tabplan2(4, 288) = 1.92
        tabplan3(4, 288) = 16703.06

        tabplan1(4, 289) = 18
        tabplan2(4, 289) = 4.43
        tabplan3(4, 289) = 2281.23

        tabplan1(4, 290) = 12
        ' 3185.19, the base value minus 155.42, appears once more near the end of this block.
        tabplan2(4, 290) = 4.53
        tabplan3(4, 290) = 3185.19

        tabplan1(4, 291) = 10
        tabplan2(4, 291) = 5.39
        tabplan3(4, 291) = 1059.38

        tabplan1(4, 292) = 10
        tabplan2(4, 292) = 0.42
        tabplan3(4, 292) = 796.3

        '----------------------------------------------------
        ' MARS_3_B_1
        tabplan1(4, 293) = 1113
        ' MARS_3_B_1 holds six triples, 293 to 298, with its π triple (5, tabplan2 3.14) fifth.
        tabplan2(4, 293) = 5.1499
        tabplan3(4, 293) = 3340.6124

        tabplan1(4, 294) = 424
        tabplan2(4, 294) = 5.613
        tabplan3(4, 294) = 6681.225

        tabplan1(4, 295) = 100
        tabplan2(4, 295) = 5.997
        tabplan3(4, 295) = 10021.837

        tabplan1(4, 296) = 20
        tabplan2(4, 296) = 0.08
        tabplan3(4, 296) = 13362.45

        tabplan1(4, 297) = 5
        tabplan2(4, 297) = 3.14
        tabplan3(4, 297) = 0

        tabplan1(4, 298) = 3
        tabplan2(4, 298) = 0.43
        tabplan3(4, 298) = 16703.06

        '--------------------------------------------------------
        ' MARS_3_B_2
        tabplan1(4, 299) = 20
        ' The last block, MARS_3_B_2, holds four triples with tabplan1 20, 16, 6 and 2, and
        ' tabplan3 values of 1 × to 4 × the base value, written to two decimals.
        tabplan2(4, 299) = 3.58
        tabplan3(4, 299) = 3340.61

        tabplan1(4, 300) = 16
        tabplan2(4, 300) = 4.05
        tabplan3(4, 300) = 6681.22

        tabplan1(4, 301) = 6
        tabplan2(4, 301) = 4.46
        tabplan3(4, 301) = 10021.84

        tabplan1(4, 302) = 2
        ' Index 302 is the highest second index written, so each array's second dimension must
        ' reach at least 302; nothing after this triple is set, and any higher slots in row 4 keep
        ' whatever they held.
        tabplan2(4, 302) = 4.84
        tabplan3(4, 302) = 13362.45

    End Sub

End Module
