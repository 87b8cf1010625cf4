Partial Module Planety

    ''' <summary>
    ''' Fills row 5 of the three parallel tables with 498 terms. Column k of tabplan1, tabplan2 and
    ''' tabplan3 together is one term: amplitude, phase and frequency. Only row 5, columns 1 to 498,
    ''' is written. Column 0 and every other row keep whatever they already held, so calling this
    ''' again rewrites the same values and changes nothing else. The arrays must already be
    ''' allocated, or the first assignment throws NullReferenceException. Their second dimension
    ''' must reach at least 498; if it is shorter, the first out-of-range assignment throws
    ''' IndexOutOfRangeException and leaves the row half filled, with the earlier columns already
    ''' overwritten.
    ''' </summary>
    Public Sub WczytajJowisza()

        ' The 498 columns form seventeen back-to-back blocks. Each block is sorted by falling
        ' amplitude, so a block start shows only as an upward jump in tabplan1. The blocks are
        ' 1–64, 65–125, 126–182, 183–221, 222–240, 241–245, 246–271, 272–293, 294–307, 308–316,
        ' 317–323, 324–369, 370–412, 413–448, 449–476, 477–491 and 492–498. Block lengths shrink
        ' within three runs, starting at 1, 246 and 324. Anything that reads these by column
        ' depends on those exact start and end columns. Inserting or deleting a row shifts every
        ' later block and quietly mixes terms from neighbouring blocks. Change values in place, or
        ' move the later indices and the reader's boundaries together.
        Deklar.tabplan1(5, 1) = 59954691
        ' The three statements for a column are independent assignments. A column index mistyped
        ' in one of them splits a term without any error: its amplitude stays in one column while
        ' its phase or frequency lands in another. When editing, change all three lines of a
        ' column together and check that they carry the same index.
        Deklar.tabplan2(5, 1) = 0
        ' A zero frequency makes this term the same for every date, and with a zero phase as well
        ' it adds its full amplitude as a fixed amount. The same zero/zero pattern appears at 65,
        ' 127, 190, 247, 320, 324 and 373. Every amplitude in the table is a whole number; only
        ' phases and frequencies carry decimals.
        Deklar.tabplan3(5, 1) = 0

        ' Frequencies repeat across blocks at falling precision: 529.6909651 here, 529.690965 at
        ' 66, 529.69097 at 128, 529.691 at 184 and 529.69 at 226. The digits kept shrink with the
        ' amplitude, so the rounding in a frequency is weighted by a small coefficient. Rows in
        ' different blocks that share a frequency are separate terms, not duplicates.
        Deklar.tabplan1(5, 2) = 9695899
        ' Phases in this block lose decimals as the amplitude falls. Column 2 has seven, columns 3
        ' and 4 have six, columns 5 to 11 have five, columns 12 to 28 have four and column 29
        ' onward have three. Trailing zeros are not written, so 3.63 at column 12 is a
        ' four-decimal value. A phase with more digits than its neighbours often means a term was
        ' pasted in from another block.
        Deklar.tabplan2(5, 2) = 5.0619179
        ' Phases throughout the table stay between 0 and 6.285, which is one full turn when read
        ' as radians.
        Deklar.tabplan3(5, 2) = 529.6909651

        ' Many later frequencies are sums or differences of this one and 529.6909651 from column
        ' 2. For example, 529.6909651 − 7.113547 = 522.5774181 (column 6, written 522.57742), and
        ' 529.6909651 + 7.113547 = 536.8045121 (column 10, written 536.80451). A wrong digit in a
        ' frequency usually breaks an identity like these, so recomputing one is a quick check
        ' after an edit.
        Deklar.tabplan1(5, 3) = 573610
        Deklar.tabplan2(5, 3) = 1.444062
        Deklar.tabplan3(5, 3) = 7.113547

        ' 1059.38193 is twice column 2's frequency: 2 × 529.6909651 = 1059.3819302, cut to five
        ' decimals. Columns 25 and 17 lie 7.113547 on either side of it. 1059.38193 + 7.113547 =
        ' 1066.495477 is written 1066.4955, and 1059.38193 − 7.113547 = 1052.268383 is written
        ' 1052.2684.
        Deklar.tabplan1(5, 4) = 306389
        Deklar.tabplan2(5, 4) = 5.417347
        Deklar.tabplan3(5, 4) = 1059.38193

        ' 632.78374 − 529.6909651 = 103.0927749, which is column 7's frequency 103.09277. The two
        ' columns are linked by that difference, so a change to either one should keep it.
        Deklar.tabplan1(5, 5) = 97178
        Deklar.tabplan2(5, 5) = 4.14265
        Deklar.tabplan3(5, 5) = 632.78374

        Deklar.tabplan1(5, 6) = 72903
        Deklar.tabplan2(5, 6) = 3.64043
        Deklar.tabplan3(5, 6) = 522.57742

        ' Multiples of 103.09277 recur through the table. 2× gives 206.18554 (column 13, written
        ' 206.1855). 3× gives 309.27831 (column 36, written 309.278). 4× gives 412.37108 (column
        ' 30, written 412.371). 5× gives 515.46385 (column 27, written 515.4639). Also, 103.09277
        ' − 7.113547 = 95.979223 gives column 29's 95.979.
        Deklar.tabplan1(5, 7) = 64264
        Deklar.tabplan2(5, 7) = 3.41145
        Deklar.tabplan3(5, 7) = 103.09277

        ' 419.48464 is 529.6909651 minus column 19's 110.2063, and 110.2063 is itself 103.09277 +
        ' 7.113547 = 110.206317. The sum 529.6909651 + 419.48464 = 949.1756051 gives column 12's
        ' 949.1756.
        Deklar.tabplan1(5, 8) = 39806
        Deklar.tabplan2(5, 8) = 2.29377
        Deklar.tabplan3(5, 8) = 419.48464

        ' 529.6909651 + 316.39187 = 846.0828351, which is column 22's 846.0828. Column 37's
        ' 323.505 is 316.39187 + 7.113547 = 323.505417.
        Deklar.tabplan1(5, 9) = 38858
        Deklar.tabplan2(5, 9) = 1.27232
        Deklar.tabplan3(5, 9) = 316.39187

        Deklar.tabplan1(5, 10) = 27965
        Deklar.tabplan2(5, 10) = 1.78455
        Deklar.tabplan3(5, 10) = 536.80451

        ' This is three times column 2's frequency: 3 × 529.6909651 = 1589.0728953, written
        ' 1589.0729. Columns 32 and 62 lie 7.113547 on either side of it, giving 1581.959353
        ' (written 1581.959) and 1596.186447 (written 1596.186).
        Deklar.tabplan1(5, 11) = 13590
        Deklar.tabplan2(5, 11) = 5.77481
        Deklar.tabplan3(5, 11) = 1589.0729

        Deklar.tabplan1(5, 12) = 8769
        Deklar.tabplan2(5, 12) = 3.63
        Deklar.tabplan3(5, 12) = 949.1756

        Deklar.tabplan1(5, 13) = 8246
        Deklar.tabplan2(5, 13) = 3.5823
        Deklar.tabplan3(5, 13) = 206.1855

        Deklar.tabplan1(5, 14) = 7368
        Deklar.tabplan2(5, 14) = 5.081
        ' 735.8765 = 529.6909651 + 206.1855 = 735.8764651. Also, 735.8765 − 7.113547 = 728.762953,
        ' which is column 47's 728.763.
        Deklar.tabplan3(5, 14) = 735.8765

        Deklar.tabplan1(5, 15) = 6263
        Deklar.tabplan2(5, 15) = 0.025
        ' 213.2991 = 206.1855 + 7.113547 = 213.299047. Column 21's 426.5982 is exactly twice
        ' 213.2991, and column 33's 742.99 is 529.6909651 + 213.2991 = 742.9900651.
        Deklar.tabplan3(5, 15) = 213.2991

        Deklar.tabplan1(5, 16) = 6114
        Deklar.tabplan2(5, 16) = 4.5132
        ' 1162.4747 = 1059.38193 + 103.09277, exact to four decimals. Moving 7.113547 either way
        ' gives column 52's 1155.361 (1155.361153) and column 60's 1169.588 (1169.588247).
        Deklar.tabplan3(5, 16) = 1162.4747

        Deklar.tabplan1(5, 17) = 5305
        Deklar.tabplan2(5, 17) = 4.1863
        Deklar.tabplan3(5, 17) = 1052.2684

        ' This has the same amplitude as column 17 but a different phase and frequency. Equal
        ' amplitudes do not mark duplicate rows, and the same holds for the three rows of 175 at
        ' columns 53 to 55.
        Deklar.tabplan1(5, 18) = 5305
        Deklar.tabplan2(5, 18) = 1.3067
        ' 14.2271 = 2 × 7.113547 = 14.227094. This column shares column 17's amplitude 5305, but
        ' its frequency relates to column 3's value rather than to column 17's.
        Deklar.tabplan3(5, 18) = 14.2271

        Deklar.tabplan1(5, 19) = 4905
        Deklar.tabplan2(5, 19) = 1.3208
        Deklar.tabplan3(5, 19) = 110.2063

        Deklar.tabplan1(5, 20) = 4647
        Deklar.tabplan2(5, 20) = 4.6996
        ' 3.9322 and column 23's 3.1814 add to 7.1136, which is 7.113547 rounded to four decimals.
        ' Each is also added to and subtracted from 529.6909651. For 3.9322 this gives 533.623 and
        ' 525.759 at columns 42 and 50. For 3.1814 it gives 532.87 and 526.51 at columns 104 and
        ' 64.
        Deklar.tabplan3(5, 20) = 3.9322

        Deklar.tabplan1(5, 21) = 3045
        Deklar.tabplan2(5, 21) = 4.3168
        Deklar.tabplan3(5, 21) = 426.5982

        Deklar.tabplan1(5, 22) = 2610
        Deklar.tabplan2(5, 22) = 1.5667
        Deklar.tabplan3(5, 22) = 846.0828

        Deklar.tabplan1(5, 23) = 2028
        Deklar.tabplan2(5, 23) = 1.0638
        Deklar.tabplan3(5, 23) = 3.1814

        Deklar.tabplan1(5, 24) = 1921
        Deklar.tabplan2(5, 24) = 0.9717
        ' 639.8973 = 529.6909651 + 110.2063 = 639.8972651, written to four decimals.
        Deklar.tabplan3(5, 24) = 639.8973

        Deklar.tabplan1(5, 25) = 1765
        Deklar.tabplan2(5, 25) = 2.1415
        Deklar.tabplan3(5, 25) = 1066.4955

        Deklar.tabplan1(5, 26) = 1723
        Deklar.tabplan2(5, 26) = 3.8804
        ' 1265.5675 = 1059.38193 + 206.1855 = 1265.56743. Column 122's 1272.68 adds 7.113547 more,
        ' giving 1272.681047.
        Deklar.tabplan3(5, 26) = 1265.5675

        Deklar.tabplan1(5, 27) = 1633
        Deklar.tabplan2(5, 27) = 3.582
        Deklar.tabplan3(5, 27) = 515.4639

        Deklar.tabplan1(5, 28) = 1432
        Deklar.tabplan2(5, 28) = 4.2968
        ' 625.6702 = 529.6909651 + 95.979223, where 95.979223 is the unrounded 103.09277 −
        ' 7.113547. The sum is 625.6701881, which rounds to the written value. Using the rounded
        ' 95.979 instead gives 625.6699651, off by about 0.0002.
        Deklar.tabplan3(5, 28) = 625.6702

        Deklar.tabplan1(5, 29) = 973
        Deklar.tabplan2(5, 29) = 4.098
        Deklar.tabplan3(5, 29) = 95.979

        Deklar.tabplan1(5, 30) = 884
        Deklar.tabplan2(5, 30) = 2.437
        Deklar.tabplan3(5, 30) = 412.371

        Deklar.tabplan1(5, 31) = 733
        Deklar.tabplan2(5, 31) = 6.085
        ' 838.969 = 735.8765 + 103.09277 = 838.96927. Then 838.969 − 7.113547 = 831.855453, which
        ' is column 125's 831.86.
        Deklar.tabplan3(5, 31) = 838.969

        Deklar.tabplan1(5, 32) = 731
        Deklar.tabplan2(5, 32) = 3.806
        Deklar.tabplan3(5, 32) = 1581.959

        Deklar.tabplan1(5, 33) = 709
        Deklar.tabplan2(5, 33) = 1.293
        Deklar.tabplan3(5, 33) = 742.99

        Deklar.tabplan1(5, 34) = 692
        Deklar.tabplan2(5, 34) = 6.134
        ' 2118.764 = 4 × 529.6909651 = 2118.7638604, the highest frequency in this block. The same
        ' value comes back at columns 100, 165, 264, 358 and 405, and each of those is its own
        ' term with its own amplitude and phase.
        Deklar.tabplan3(5, 34) = 2118.764

        Deklar.tabplan1(5, 35) = 614
        Deklar.tabplan2(5, 35) = 4.109
        ' 1478.867 = 949.1756 + 529.6909651 = 1478.8665651. Column 41's 1368.66 is 1059.38193 +
        ' 309.278 = 1368.65993, and column 51's 1375.774 adds 7.113547 to that.
        Deklar.tabplan3(5, 35) = 1478.867

        Deklar.tabplan1(5, 36) = 582
        Deklar.tabplan2(5, 36) = 4.54
        Deklar.tabplan3(5, 36) = 309.278

        Deklar.tabplan1(5, 37) = 495
        Deklar.tabplan2(5, 37) = 3.756
        Deklar.tabplan3(5, 37) = 323.505

        Deklar.tabplan1(5, 38) = 441
        Deklar.tabplan2(5, 38) = 2.958
        ' 454.909 and column 57's 74.782 add to 529.691, which is column 2's frequency rounded to
        ' three decimals.
        Deklar.tabplan3(5, 38) = 454.909

        Deklar.tabplan1(5, 39) = 417
        Deklar.tabplan2(5, 39) = 1.036
        Deklar.tabplan3(5, 39) = 2.448

        Deklar.tabplan1(5, 40) = 390
        Deklar.tabplan2(5, 40) = 4.897
        ' 1692.166 = 1589.0729 + 103.09277 = 1692.16567. Column 58's 1685.052 is 1589.0729 +
        ' 95.979223 = 1685.052123.
        Deklar.tabplan3(5, 40) = 1692.166

        Deklar.tabplan1(5, 41) = 376
        Deklar.tabplan2(5, 41) = 4.703
        Deklar.tabplan3(5, 41) = 1368.66

        Deklar.tabplan1(5, 42) = 341
        Deklar.tabplan2(5, 42) = 5.715
        Deklar.tabplan3(5, 42) = 533.623

        Deklar.tabplan1(5, 43) = 330
        Deklar.tabplan2(5, 43) = 4.74
        ' A frequency of 0.048 is small but not zero, so this term still varies with the date,
        ' only very slowly. Column 63 (0.521) and column 44 (0.963) are similar.
        Deklar.tabplan3(5, 43) = 0.048

        Deklar.tabplan1(5, 44) = 262
        Deklar.tabplan2(5, 44) = 1.877
        Deklar.tabplan3(5, 44) = 0.963

        Deklar.tabplan1(5, 45) = 261
        Deklar.tabplan2(5, 45) = 0.82
        Deklar.tabplan3(5, 45) = 380.128

        Deklar.tabplan1(5, 46) = 257
        Deklar.tabplan2(5, 46) = 3.724
        ' 199.072 = 206.1855 − 7.113547 = 199.071953, which sits 7.113547 below column 13's
        ' 206.1855.
        Deklar.tabplan3(5, 46) = 199.072

        Deklar.tabplan1(5, 47) = 244
        Deklar.tabplan2(5, 47) = 5.22
        Deklar.tabplan3(5, 47) = 728.763

        Deklar.tabplan1(5, 48) = 235
        Deklar.tabplan2(5, 48) = 1.227
        Deklar.tabplan3(5, 48) = 909.819

        Deklar.tabplan1(5, 49) = 220
        Deklar.tabplan2(5, 49) = 1.651
        Deklar.tabplan3(5, 49) = 543.918

        Deklar.tabplan1(5, 50) = 207
        Deklar.tabplan2(5, 50) = 1.855
        Deklar.tabplan3(5, 50) = 525.759

        Deklar.tabplan1(5, 51) = 202
        Deklar.tabplan2(5, 51) = 1.807
        Deklar.tabplan3(5, 51) = 1375.774

        Deklar.tabplan1(5, 52) = 197
        Deklar.tabplan2(5, 52) = 5.293
        Deklar.tabplan3(5, 52) = 1155.361

        Deklar.tabplan1(5, 53) = 175
        Deklar.tabplan2(5, 53) = 3.73
        ' 942.062 and column 55's 956.289 are 949.1756 ∓ 7.113547, that is 942.062053 and
        ' 956.289147.
        Deklar.tabplan3(5, 53) = 942.062

        Deklar.tabplan1(5, 54) = 175
        Deklar.tabplan2(5, 54) = 3.226
        Deklar.tabplan3(5, 54) = 1898.351

        Deklar.tabplan1(5, 55) = 175
        Deklar.tabplan2(5, 55) = 5.91
        Deklar.tabplan3(5, 55) = 956.289

        Deklar.tabplan1(5, 56) = 158
        Deklar.tabplan2(5, 56) = 4.365
        ' 1795.258 = 1589.0729 + 206.1855 = 1795.2584. Column 54's 1898.351 is 1589.0729 + 309.278
        ' = 1898.3509.
        Deklar.tabplan3(5, 56) = 1795.258

        Deklar.tabplan1(5, 57) = 151
        Deklar.tabplan2(5, 57) = 3.906
        Deklar.tabplan3(5, 57) = 74.782

        Deklar.tabplan1(5, 58) = 149
        Deklar.tabplan2(5, 58) = 4.377
        Deklar.tabplan3(5, 58) = 1685.052

        Deklar.tabplan1(5, 59) = 141
        Deklar.tabplan2(5, 59) = 3.136
        Deklar.tabplan3(5, 59) = 491.558

        Deklar.tabplan1(5, 60) = 138
        Deklar.tabplan2(5, 60) = 1.318
        Deklar.tabplan3(5, 60) = 1169.588

        Deklar.tabplan1(5, 61) = 131
        Deklar.tabplan2(5, 61) = 4.169
        ' 1045.155 = 1052.2684 − 7.113547 = 1045.154853, one step of 7.113547 below column 17's
        ' frequency.
        Deklar.tabplan3(5, 61) = 1045.155

        Deklar.tabplan1(5, 62) = 117
        Deklar.tabplan2(5, 62) = 2.5
        Deklar.tabplan3(5, 62) = 1596.186

        Deklar.tabplan1(5, 63) = 117
        Deklar.tabplan2(5, 63) = 3.389
        Deklar.tabplan3(5, 63) = 0.521

        Deklar.tabplan1(5, 64) = 106
        Deklar.tabplan2(5, 64) = 4.554
        ' Column 64 closes the first block with amplitude 106, and column 65 jumps to 52993480757,
        ' a rise of more than eight powers of ten. This is the largest of the upward jumps that
        ' mark block starts.
        Deklar.tabplan3(5, 64) = 526.51

        ' This opens the second block with a zero-frequency term of 52,993,480,757, far above
        ' Int32.MaxValue (2,147,483,647). The .0 suffix makes the literal a Double, so tabplan1
        ' has to hold Double-sized values. If its element type were narrowed to Integer, this line
        ' would throw OverflowException. As Single it would be rounded to a multiple of 4,096 and
        ' stored as 52,993,482,752, an error of 1,995.
        Deklar.tabplan1(5, 65) = 52993480757.0
        ' Column 65 is the one zero-frequency term in this block. The periodic terms run from
        ' 489741 at column 66 down to 25 at column 125.
        Deklar.tabplan2(5, 65) = 0
        Deklar.tabplan3(5, 65) = 0

        ' Its frequency 529.690965 matches column 2 to six decimals, with a different amplitude
        ' and phase because it belongs to another block.
        Deklar.tabplan1(5, 66) = 489741
        Deklar.tabplan2(5, 66) = 4.220667
        Deklar.tabplan3(5, 66) = 529.690965

        Deklar.tabplan1(5, 67) = 228919
        Deklar.tabplan2(5, 67) = 6.026475
        ' Column 67 repeats column 3's frequency exactly as written, and column 68 repeats column
        ' 4's 1059.38193. Further down, the same frequencies return with fewer digits, so
        ' frequencies in different blocks match only up to the digits written.
        Deklar.tabplan3(5, 67) = 7.113547

        Deklar.tabplan1(5, 68) = 27655
        Deklar.tabplan2(5, 68) = 4.57266
        Deklar.tabplan3(5, 68) = 1059.38193

        Deklar.tabplan1(5, 69) = 20721
        Deklar.tabplan2(5, 69) = 5.45939
        Deklar.tabplan3(5, 69) = 522.57742

        Deklar.tabplan1(5, 70) = 12106
        Deklar.tabplan2(5, 70) = 0.16986
        Deklar.tabplan3(5, 70) = 536.80451

        Deklar.tabplan1(5, 71) = 6068
        Deklar.tabplan2(5, 71) = 4.4242
        ' 103.0928 is column 7's 103.09277 rounded to four decimals. Searching for a frequency by
        ' exact value misses rounded copies like this one. Compare with a tolerance at the last
        ' written digit instead.
        Deklar.tabplan3(5, 71) = 103.0928

        Deklar.tabplan1(5, 72) = 5434
        Deklar.tabplan2(5, 72) = 3.9848
        Deklar.tabplan3(5, 72) = 419.4846

        Deklar.tabplan1(5, 73) = 4238
        Deklar.tabplan2(5, 73) = 5.8901
        Deklar.tabplan3(5, 73) = 14.2271

        Deklar.tabplan1(5, 74) = 2212
        Deklar.tabplan2(5, 74) = 5.2677
        Deklar.tabplan3(5, 74) = 206.1855

        Deklar.tabplan1(5, 75) = 1746
        Deklar.tabplan2(5, 75) = 4.9267
        Deklar.tabplan3(5, 75) = 1589.0729

        Deklar.tabplan1(5, 76) = 1296
        Deklar.tabplan2(5, 76) = 5.5513
        Deklar.tabplan3(5, 76) = 3.1814

        Deklar.tabplan1(5, 77) = 1173
        Deklar.tabplan2(5, 77) = 5.8565
        Deklar.tabplan3(5, 77) = 1052.2684

        Deklar.tabplan1(5, 78) = 1163
        Deklar.tabplan2(5, 78) = 0.5145
        Deklar.tabplan3(5, 78) = 3.9322

        Deklar.tabplan1(5, 79) = 1099
        Deklar.tabplan2(5, 79) = 5.307
        Deklar.tabplan3(5, 79) = 515.4639

        Deklar.tabplan1(5, 80) = 1007
        Deklar.tabplan2(5, 80) = 0.4648
        Deklar.tabplan3(5, 80) = 735.8765

        Deklar.tabplan1(5, 81) = 1004
        Deklar.tabplan2(5, 81) = 3.1504
        Deklar.tabplan3(5, 81) = 426.5982

        Deklar.tabplan1(5, 82) = 848
        Deklar.tabplan2(5, 82) = 5.758
        Deklar.tabplan3(5, 82) = 110.206

        Deklar.tabplan1(5, 83) = 827
        Deklar.tabplan2(5, 83) = 4.803
        Deklar.tabplan3(5, 83) = 213.299

        Deklar.tabplan1(5, 84) = 816
        Deklar.tabplan2(5, 84) = 0.586
        Deklar.tabplan3(5, 84) = 1066.4955

        Deklar.tabplan1(5, 85) = 725
        Deklar.tabplan2(5, 85) = 5.518
        Deklar.tabplan3(5, 85) = 639.897

        Deklar.tabplan1(5, 86) = 568
        Deklar.tabplan2(5, 86) = 5.989
        Deklar.tabplan3(5, 86) = 625.67

        Deklar.tabplan1(5, 87) = 474
        Deklar.tabplan2(5, 87) = 4.132
        Deklar.tabplan3(5, 87) = 412.371

        Deklar.tabplan1(5, 88) = 413
        Deklar.tabplan2(5, 88) = 5.737
        Deklar.tabplan3(5, 88) = 95.979

        Deklar.tabplan1(5, 89) = 345
        Deklar.tabplan2(5, 89) = 4.242
        Deklar.tabplan3(5, 89) = 632.784

        Deklar.tabplan1(5, 90) = 336
        Deklar.tabplan2(5, 90) = 3.732
        Deklar.tabplan3(5, 90) = 1162.475

        Deklar.tabplan1(5, 91) = 234
        Deklar.tabplan2(5, 91) = 4.035
        Deklar.tabplan3(5, 91) = 949.176

        Deklar.tabplan1(5, 92) = 234
        Deklar.tabplan2(5, 92) = 6.243
        Deklar.tabplan3(5, 92) = 309.278

        Deklar.tabplan1(5, 93) = 199
        Deklar.tabplan2(5, 93) = 1.505
        Deklar.tabplan3(5, 93) = 838.969

        Deklar.tabplan1(5, 94) = 195
        Deklar.tabplan2(5, 94) = 2.219
        Deklar.tabplan3(5, 94) = 323.505

        Deklar.tabplan1(5, 95) = 187
        Deklar.tabplan2(5, 95) = 6.086
        Deklar.tabplan3(5, 95) = 742.99

        Deklar.tabplan1(5, 96) = 184
        Deklar.tabplan2(5, 96) = 6.28
        Deklar.tabplan3(5, 96) = 543.918

        Deklar.tabplan1(5, 97) = 171
        Deklar.tabplan2(5, 97) = 5.417
        Deklar.tabplan3(5, 97) = 199.072

        Deklar.tabplan1(5, 98) = 131
        Deklar.tabplan2(5, 98) = 0.626
        Deklar.tabplan3(5, 98) = 728.763

        Deklar.tabplan1(5, 99) = 115
        Deklar.tabplan2(5, 99) = 0.68
        Deklar.tabplan3(5, 99) = 846.083

        Deklar.tabplan1(5, 100) = 115
        Deklar.tabplan2(5, 100) = 5.286
        Deklar.tabplan3(5, 100) = 2118.764

        Deklar.tabplan1(5, 101) = 108
        Deklar.tabplan2(5, 101) = 4.493
        Deklar.tabplan3(5, 101) = 956.289

        Deklar.tabplan1(5, 102) = 80
        Deklar.tabplan2(5, 102) = 5.82
        Deklar.tabplan3(5, 102) = 1045.155

        Deklar.tabplan1(5, 103) = 72
        Deklar.tabplan2(5, 103) = 5.34
        Deklar.tabplan3(5, 103) = 942.06

        Deklar.tabplan1(5, 104) = 70
        Deklar.tabplan2(5, 104) = 5.97
        Deklar.tabplan3(5, 104) = 532.87

        Deklar.tabplan1(5, 105) = 67
        Deklar.tabplan2(5, 105) = 5.73
        ' 21.34 = 3 × 7.113547 = 21.340641. This is the first column with that multiple, and it
        ' comes back at columns 154, 198 and 232.
        Deklar.tabplan3(5, 105) = 21.34

        Deklar.tabplan1(5, 106) = 66
        Deklar.tabplan2(5, 106) = 0.13
        Deklar.tabplan3(5, 106) = 526.51

        Deklar.tabplan1(5, 107) = 65
        Deklar.tabplan2(5, 107) = 6.09
        Deklar.tabplan3(5, 107) = 1581.96

        Deklar.tabplan1(5, 108) = 59
        Deklar.tabplan2(5, 108) = 0.59
        Deklar.tabplan3(5, 108) = 1155.36

        Deklar.tabplan1(5, 109) = 58
        Deklar.tabplan2(5, 109) = 0.99
        Deklar.tabplan3(5, 109) = 1596.19

        Deklar.tabplan1(5, 110) = 57
        Deklar.tabplan2(5, 110) = 5.97
        Deklar.tabplan3(5, 110) = 1169.59

        Deklar.tabplan1(5, 111) = 57
        Deklar.tabplan2(5, 111) = 1.41
        Deklar.tabplan3(5, 111) = 533.62

        Deklar.tabplan1(5, 112) = 55
        Deklar.tabplan2(5, 112) = 5.43
        ' 10.29 is 3.1814 + 7.113547 = 10.294947 at two decimals. It comes back at columns 157 and
        ' 205.
        Deklar.tabplan3(5, 112) = 10.29

        Deklar.tabplan1(5, 113) = 52
        Deklar.tabplan2(5, 113) = 5.73
        ' 117.32 = 103.09277 + 14.227094 = 117.319864. The same two-decimal value comes back at
        ' columns 169 and 219.
        Deklar.tabplan3(5, 113) = 117.32

        Deklar.tabplan1(5, 114) = 52
        Deklar.tabplan2(5, 114) = 0.23
        Deklar.tabplan3(5, 114) = 1368.66

        Deklar.tabplan1(5, 115) = 50
        Deklar.tabplan2(5, 115) = 6.08
        Deklar.tabplan3(5, 115) = 525.76

        Deklar.tabplan1(5, 116) = 47
        Deklar.tabplan2(5, 116) = 3.63
        Deklar.tabplan3(5, 116) = 1478.87

        Deklar.tabplan1(5, 117) = 47
        Deklar.tabplan2(5, 117) = 0.51
        Deklar.tabplan3(5, 117) = 1265.57

        Deklar.tabplan1(5, 118) = 40
        Deklar.tabplan2(5, 118) = 4.16
        Deklar.tabplan3(5, 118) = 1692.17

        Deklar.tabplan1(5, 119) = 34
        Deklar.tabplan2(5, 119) = 0.1
        ' 302.165 = 309.278 − 7.113547 = 302.164453. It keeps three decimals while its neighbours
        ' in the block have two, and the same three-decimal form comes back at columns 171 and
        ' 213.
        Deklar.tabplan3(5, 119) = 302.165

        Deklar.tabplan1(5, 120) = 33
        Deklar.tabplan2(5, 120) = 5.04
        ' 220.41 = 213.2991 + 7.113547 = 220.412647, rounded to two decimals.
        Deklar.tabplan3(5, 120) = 220.41

        Deklar.tabplan1(5, 121) = 32
        Deklar.tabplan2(5, 121) = 5.37
        ' 508.35 = 515.4639 − 7.113547 = 508.350353, rounded to two decimals.
        Deklar.tabplan3(5, 121) = 508.35

        Deklar.tabplan1(5, 122) = 29
        Deklar.tabplan2(5, 122) = 5.42
        Deklar.tabplan3(5, 122) = 1272.68

        Deklar.tabplan1(5, 123) = 29
        Deklar.tabplan2(5, 123) = 3.36
        Deklar.tabplan3(5, 123) = 4.67

        Deklar.tabplan1(5, 124) = 29
        Deklar.tabplan2(5, 124) = 0.76
        ' 88.87 = 95.979223 − 7.113547 = 88.865676, rounded to two decimals.
        Deklar.tabplan3(5, 124) = 88.87

        Deklar.tabplan1(5, 125) = 25
        Deklar.tabplan2(5, 125) = 1.61
        Deklar.tabplan3(5, 125) = 831.86

        ' The third block (126–182) opens with 47234 at frequency 7.11355, and its zero-frequency
        ' term is second, at 127. Fixed terms are placed by size, not always first, so a reader
        ' must not assume the first column of a block is the constant.
        Deklar.tabplan1(5, 126) = 47234
        Deklar.tabplan2(5, 126) = 4.32148
        ' Frequencies at the top of block three carry five decimals, against six or seven in the
        ' first block. Column 126's 7.11355 and column 3's 7.113547 agree to five decimals.
        Deklar.tabplan3(5, 126) = 7.11355

        ' This fixed term sits between two periodic ones because 38966 falls between 47234 and
        ' 30629 in the falling-amplitude order.
        Deklar.tabplan1(5, 127) = 38966
        Deklar.tabplan2(5, 127) = 0
        Deklar.tabplan3(5, 127) = 0

        Deklar.tabplan1(5, 128) = 30629
        Deklar.tabplan2(5, 128) = 2.93021
        Deklar.tabplan3(5, 128) = 529.69097

        Deklar.tabplan1(5, 129) = 3189
        Deklar.tabplan2(5, 129) = 1.055
        ' Frequencies in this block lose digits as the amplitude falls. Amplitudes in the
        ' thousands get four decimals, three decimals begin at amplitude 383 (column 133), and two
        ' begin at amplitude 97 (column 146).
        Deklar.tabplan3(5, 129) = 522.5774

        Deklar.tabplan1(5, 130) = 2729
        Deklar.tabplan2(5, 130) = 4.8455
        Deklar.tabplan3(5, 130) = 536.8045

        Deklar.tabplan1(5, 131) = 2723
        Deklar.tabplan2(5, 131) = 3.4141
        Deklar.tabplan3(5, 131) = 1059.3819

        Deklar.tabplan1(5, 132) = 1721
        Deklar.tabplan2(5, 132) = 4.1873
        Deklar.tabplan3(5, 132) = 14.2271

        Deklar.tabplan1(5, 133) = 383
        Deklar.tabplan2(5, 133) = 5.768
        Deklar.tabplan3(5, 133) = 419.485

        Deklar.tabplan1(5, 134) = 378
        Deklar.tabplan2(5, 134) = 0.76
        Deklar.tabplan3(5, 134) = 515.464

        Deklar.tabplan1(5, 135) = 367
        Deklar.tabplan2(5, 135) = 6.055
        Deklar.tabplan3(5, 135) = 103.093

        Deklar.tabplan1(5, 136) = 337
        Deklar.tabplan2(5, 136) = 3.786
        Deklar.tabplan3(5, 136) = 3.181

        Deklar.tabplan1(5, 137) = 308
        Deklar.tabplan2(5, 137) = 0.694
        Deklar.tabplan3(5, 137) = 206.186

        Deklar.tabplan1(5, 138) = 218
        Deklar.tabplan2(5, 138) = 3.814
        Deklar.tabplan3(5, 138) = 1589.073

        Deklar.tabplan1(5, 139) = 199
        Deklar.tabplan2(5, 139) = 5.34
        Deklar.tabplan3(5, 139) = 1066.4955

        Deklar.tabplan1(5, 140) = 197
        Deklar.tabplan2(5, 140) = 2.484
        Deklar.tabplan3(5, 140) = 3.932

        Deklar.tabplan1(5, 141) = 156
        Deklar.tabplan2(5, 141) = 1.406
        Deklar.tabplan3(5, 141) = 1052.268

        Deklar.tabplan1(5, 142) = 146
        Deklar.tabplan2(5, 142) = 3.814
        Deklar.tabplan3(5, 142) = 639.897

        Deklar.tabplan1(5, 143) = 142
        Deklar.tabplan2(5, 143) = 1.634
        Deklar.tabplan3(5, 143) = 426.598

        Deklar.tabplan1(5, 144) = 130
        Deklar.tabplan2(5, 144) = 5.837
        Deklar.tabplan3(5, 144) = 412.371

        Deklar.tabplan1(5, 145) = 117
        Deklar.tabplan2(5, 145) = 1.414
        Deklar.tabplan3(5, 145) = 625.67

        Deklar.tabplan1(5, 146) = 97
        Deklar.tabplan2(5, 146) = 4.03
        Deklar.tabplan3(5, 146) = 110.21

        Deklar.tabplan1(5, 147) = 91
        Deklar.tabplan2(5, 147) = 1.11
        Deklar.tabplan3(5, 147) = 95.98

        Deklar.tabplan1(5, 148) = 87
        Deklar.tabplan2(5, 148) = 2.52
        Deklar.tabplan3(5, 148) = 632.78

        Deklar.tabplan1(5, 149) = 79
        Deklar.tabplan2(5, 149) = 4.64
        Deklar.tabplan3(5, 149) = 543.92

        Deklar.tabplan1(5, 150) = 72
        Deklar.tabplan2(5, 150) = 2.22
        Deklar.tabplan3(5, 150) = 735.88

        Deklar.tabplan1(5, 151) = 58
        Deklar.tabplan2(5, 151) = 0.83
        Deklar.tabplan3(5, 151) = 199.07

        Deklar.tabplan1(5, 152) = 57
        Deklar.tabplan2(5, 152) = 3.12
        ' 213.3 is 213.2991 rounded to two decimals, with the trailing zero dropped.
        Deklar.tabplan3(5, 152) = 213.3

        Deklar.tabplan1(5, 153) = 49
        Deklar.tabplan2(5, 153) = 1.67
        Deklar.tabplan3(5, 153) = 309.28

        Deklar.tabplan1(5, 154) = 40
        Deklar.tabplan2(5, 154) = 4.02
        Deklar.tabplan3(5, 154) = 21.34

        Deklar.tabplan1(5, 155) = 40
        Deklar.tabplan2(5, 155) = 0.62
        Deklar.tabplan3(5, 155) = 323.51

        Deklar.tabplan1(5, 156) = 36
        Deklar.tabplan2(5, 156) = 2.33
        Deklar.tabplan3(5, 156) = 728.76

        Deklar.tabplan1(5, 157) = 29
        Deklar.tabplan2(5, 157) = 3.61
        Deklar.tabplan3(5, 157) = 10.29

        Deklar.tabplan1(5, 158) = 28
        Deklar.tabplan2(5, 158) = 3.24
        Deklar.tabplan3(5, 158) = 838.97

        Deklar.tabplan1(5, 159) = 26
        Deklar.tabplan2(5, 159) = 4.5
        Deklar.tabplan3(5, 159) = 742.99

        Deklar.tabplan1(5, 160) = 26
        Deklar.tabplan2(5, 160) = 2.51
        Deklar.tabplan3(5, 160) = 1162.47

        Deklar.tabplan1(5, 161) = 25
        Deklar.tabplan2(5, 161) = 1.22
        ' 1045.155 keeps three decimals in a two-decimal stretch. It is written the same way at
        ' columns 61, 102, 161, 210, 307, 404, 442 and 470, so an exact-match search would find
        ' those, but not rounded copies of other frequencies.
        Deklar.tabplan3(5, 161) = 1045.155

        Deklar.tabplan1(5, 162) = 24
        Deklar.tabplan2(5, 162) = 3.01
        Deklar.tabplan3(5, 162) = 956.29

        Deklar.tabplan1(5, 163) = 19
        Deklar.tabplan2(5, 163) = 4.29
        Deklar.tabplan3(5, 163) = 532.87

        Deklar.tabplan1(5, 164) = 18
        Deklar.tabplan2(5, 164) = 0.81
        Deklar.tabplan3(5, 164) = 508.35

        Deklar.tabplan1(5, 165) = 17
        Deklar.tabplan2(5, 165) = 4.2
        Deklar.tabplan3(5, 165) = 2118.76

        Deklar.tabplan1(5, 166) = 17
        Deklar.tabplan2(5, 166) = 1.83
        Deklar.tabplan3(5, 166) = 526.51

        Deklar.tabplan1(5, 167) = 15
        Deklar.tabplan2(5, 167) = 5.81
        Deklar.tabplan3(5, 167) = 1596.19

        Deklar.tabplan1(5, 168) = 15
        Deklar.tabplan2(5, 168) = 0.68
        Deklar.tabplan3(5, 168) = 942.06

        Deklar.tabplan1(5, 169) = 15
        ' The literal 4.0 is the same Double as 4. The .0 does not change what tabplan2 stores,
        ' unlike the .0 at column 65, where the suffix decides the literal's type.
        Deklar.tabplan2(5, 169) = 4.0
        Deklar.tabplan3(5, 169) = 117.32

        Deklar.tabplan1(5, 170) = 14
        Deklar.tabplan2(5, 170) = 5.95
        Deklar.tabplan3(5, 170) = 316.39

        Deklar.tabplan1(5, 171) = 14
        Deklar.tabplan2(5, 171) = 1.8
        Deklar.tabplan3(5, 171) = 302.165

        Deklar.tabplan1(5, 172) = 13
        Deklar.tabplan2(5, 172) = 2.52
        Deklar.tabplan3(5, 172) = 88.87

        Deklar.tabplan1(5, 173) = 13
        Deklar.tabplan2(5, 173) = 4.37
        Deklar.tabplan3(5, 173) = 1169.59

        Deklar.tabplan1(5, 174) = 11
        Deklar.tabplan2(5, 174) = 4.44
        Deklar.tabplan3(5, 174) = 525.76

        Deklar.tabplan1(5, 175) = 10
        Deklar.tabplan2(5, 175) = 1.72
        Deklar.tabplan3(5, 175) = 1581.96

        Deklar.tabplan1(5, 176) = 9
        Deklar.tabplan2(5, 176) = 2.18
        Deklar.tabplan3(5, 176) = 1155.36

        Deklar.tabplan1(5, 177) = 9
        Deklar.tabplan2(5, 177) = 3.29
        Deklar.tabplan3(5, 177) = 220.41

        Deklar.tabplan1(5, 178) = 9
        Deklar.tabplan2(5, 178) = 3.32
        Deklar.tabplan3(5, 178) = 831.86

        Deklar.tabplan1(5, 179) = 8
        Deklar.tabplan2(5, 179) = 5.76
        Deklar.tabplan3(5, 179) = 846.08

        Deklar.tabplan1(5, 180) = 8
        Deklar.tabplan2(5, 180) = 2.71
        Deklar.tabplan3(5, 180) = 533.62

        Deklar.tabplan1(5, 181) = 7
        Deklar.tabplan2(5, 181) = 2.18
        Deklar.tabplan3(5, 181) = 1265.57

        Deklar.tabplan1(5, 182) = 6
        Deklar.tabplan2(5, 182) = 0.5
        Deklar.tabplan3(5, 182) = 949.18

        ' The fourth block, columns 183 to 221, has 39 terms and starts at 6502, a clear jump
        ' above the 6 at column 182.
        Deklar.tabplan1(5, 183) = 6502
        Deklar.tabplan2(5, 183) = 2.5986
        ' Like block three, this block opens with a frequency near 7.1135, and blocks five and six
        ' do as well. In those four blocks the largest term is not the one near 529.69.
        Deklar.tabplan3(5, 183) = 7.1135

        Deklar.tabplan1(5, 184) = 1357
        Deklar.tabplan2(5, 184) = 1.3464
        ' 529.691 here is column 2's frequency at three decimals.
        Deklar.tabplan3(5, 184) = 529.691

        Deklar.tabplan1(5, 185) = 471
        Deklar.tabplan2(5, 185) = 2.475
        Deklar.tabplan3(5, 185) = 14.227

        Deklar.tabplan1(5, 186) = 417
        Deklar.tabplan2(5, 186) = 3.245
        Deklar.tabplan3(5, 186) = 536.805

        Deklar.tabplan1(5, 187) = 353
        Deklar.tabplan2(5, 187) = 2.974
        Deklar.tabplan3(5, 187) = 522.577

        Deklar.tabplan1(5, 188) = 155
        Deklar.tabplan2(5, 188) = 2.076
        Deklar.tabplan3(5, 188) = 1059.382

        Deklar.tabplan1(5, 189) = 87
        Deklar.tabplan2(5, 189) = 2.51
        Deklar.tabplan3(5, 189) = 515.46

        ' This zero/zero term sits in the middle of its block (column 190), again placed by
        ' amplitude rather than at the block start.
        Deklar.tabplan1(5, 190) = 44
        Deklar.tabplan2(5, 190) = 0
        Deklar.tabplan3(5, 190) = 0

        Deklar.tabplan1(5, 191) = 34
        Deklar.tabplan2(5, 191) = 3.83
        ' 1066.5 is 1066.4955 rounded to two decimals, which gives 1066.50; the trailing zero is
        ' dropped. 639.9 at column 195 and 426.6 at column 204 are written in the same way.
        Deklar.tabplan3(5, 191) = 1066.5

        Deklar.tabplan1(5, 192) = 28
        Deklar.tabplan2(5, 192) = 2.45
        Deklar.tabplan3(5, 192) = 206.19

        Deklar.tabplan1(5, 193) = 24
        Deklar.tabplan2(5, 193) = 1.28
        Deklar.tabplan3(5, 193) = 412.37

        Deklar.tabplan1(5, 194) = 23
        Deklar.tabplan2(5, 194) = 2.98
        Deklar.tabplan3(5, 194) = 543.92

        Deklar.tabplan1(5, 195) = 20
        Deklar.tabplan2(5, 195) = 2.1
        Deklar.tabplan3(5, 195) = 639.9

        Deklar.tabplan1(5, 196) = 20
        Deklar.tabplan2(5, 196) = 1.4
        Deklar.tabplan3(5, 196) = 419.48

        Deklar.tabplan1(5, 197) = 19
        Deklar.tabplan2(5, 197) = 1.59
        Deklar.tabplan3(5, 197) = 103.09

        Deklar.tabplan1(5, 198) = 17
        Deklar.tabplan2(5, 198) = 2.3
        Deklar.tabplan3(5, 198) = 21.34

        Deklar.tabplan1(5, 199) = 17
        Deklar.tabplan2(5, 199) = 2.6
        Deklar.tabplan3(5, 199) = 1589.07

        Deklar.tabplan1(5, 200) = 16
        Deklar.tabplan2(5, 200) = 3.15
        Deklar.tabplan3(5, 200) = 625.67

        Deklar.tabplan1(5, 201) = 16
        Deklar.tabplan2(5, 201) = 3.36
        Deklar.tabplan3(5, 201) = 1052.27

        Deklar.tabplan1(5, 202) = 13
        Deklar.tabplan2(5, 202) = 2.76
        Deklar.tabplan3(5, 202) = 95.98

        Deklar.tabplan1(5, 203) = 13
        Deklar.tabplan2(5, 203) = 2.54
        Deklar.tabplan3(5, 203) = 199.07

        Deklar.tabplan1(5, 204) = 13
        Deklar.tabplan2(5, 204) = 6.27
        Deklar.tabplan3(5, 204) = 426.6

        Deklar.tabplan1(5, 205) = 9
        Deklar.tabplan2(5, 205) = 1.76
        Deklar.tabplan3(5, 205) = 10.29

        Deklar.tabplan1(5, 206) = 9
        Deklar.tabplan2(5, 206) = 2.27
        Deklar.tabplan3(5, 206) = 110.21

        Deklar.tabplan1(5, 207) = 7
        Deklar.tabplan2(5, 207) = 3.43
        Deklar.tabplan3(5, 207) = 309.28

        Deklar.tabplan1(5, 208) = 7
        Deklar.tabplan2(5, 208) = 4.04
        Deklar.tabplan3(5, 208) = 728.76

        Deklar.tabplan1(5, 209) = 6
        Deklar.tabplan2(5, 209) = 2.52
        Deklar.tabplan3(5, 209) = 508.35

        Deklar.tabplan1(5, 210) = 5
        Deklar.tabplan2(5, 210) = 2.91
        Deklar.tabplan3(5, 210) = 1045.155

        Deklar.tabplan1(5, 211) = 5
        Deklar.tabplan2(5, 211) = 5.25
        Deklar.tabplan3(5, 211) = 323.51

        Deklar.tabplan1(5, 212) = 4
        Deklar.tabplan2(5, 212) = 4.3
        Deklar.tabplan3(5, 212) = 88.87

        Deklar.tabplan1(5, 213) = 4
        Deklar.tabplan2(5, 213) = 3.52
        Deklar.tabplan3(5, 213) = 302.165

        Deklar.tabplan1(5, 214) = 4
        Deklar.tabplan2(5, 214) = 4.09
        Deklar.tabplan3(5, 214) = 735.88

        Deklar.tabplan1(5, 215) = 3
        Deklar.tabplan2(5, 215) = 1.43
        Deklar.tabplan3(5, 215) = 956.29

        Deklar.tabplan1(5, 216) = 3
        Deklar.tabplan2(5, 216) = 4.36
        Deklar.tabplan3(5, 216) = 1596.19

        Deklar.tabplan1(5, 217) = 3
        Deklar.tabplan2(5, 217) = 1.25
        Deklar.tabplan3(5, 217) = 213.3

        Deklar.tabplan1(5, 218) = 3
        Deklar.tabplan2(5, 218) = 5.02
        Deklar.tabplan3(5, 218) = 838.97

        Deklar.tabplan1(5, 219) = 3
        Deklar.tabplan2(5, 219) = 2.24
        Deklar.tabplan3(5, 219) = 117.32

        Deklar.tabplan1(5, 220) = 2
        Deklar.tabplan2(5, 220) = 2.9
        Deklar.tabplan3(5, 220) = 742.99

        Deklar.tabplan1(5, 221) = 2
        Deklar.tabplan2(5, 221) = 2.36
        Deklar.tabplan3(5, 221) = 942.06

        ' The fifth block, columns 222 to 240, has 19 terms.
        Deklar.tabplan1(5, 222) = 669
        Deklar.tabplan2(5, 222) = 0.853
        ' Block five's frequencies have three decimals for amplitudes of 100 and up (columns 222
        ' and 224), then two decimals from column 225 onward.
        Deklar.tabplan3(5, 222) = 7.114

        ' Zero frequency with phase 3.142. If the evaluator takes the cosine of phase plus
        ' frequency times time, this is a fixed −114 rather than +114. The same pattern appears at
        ' 245, 276, 295, 316, 420 and 455, with the phase written as 3.14, 3.1416 or 3.142. Each
        ' of these keeps the cosine within 0.000002 of −1, so the rounding is negligible at these
        ' amplitudes.
        Deklar.tabplan1(5, 223) = 114
        Deklar.tabplan2(5, 223) = 3.142
        Deklar.tabplan3(5, 223) = 0

        Deklar.tabplan1(5, 224) = 100
        Deklar.tabplan2(5, 224) = 0.743
        Deklar.tabplan3(5, 224) = 14.227

        Deklar.tabplan1(5, 225) = 50
        Deklar.tabplan2(5, 225) = 1.65
        Deklar.tabplan3(5, 225) = 536.8

        Deklar.tabplan1(5, 226) = 44
        Deklar.tabplan2(5, 226) = 5.82
        ' Here 529.69 is the two-decimal copy named in the note at column 2. Within this block,
        ' 1059.38 at column 229 and 1589.07 at column 240 are two- and three-times copies at the
        ' same precision.
        Deklar.tabplan3(5, 226) = 529.69

        Deklar.tabplan1(5, 227) = 32
        Deklar.tabplan2(5, 227) = 4.86
        Deklar.tabplan3(5, 227) = 522.58

        Deklar.tabplan1(5, 228) = 15
        Deklar.tabplan2(5, 228) = 4.29
        Deklar.tabplan3(5, 228) = 515.46

        Deklar.tabplan1(5, 229) = 9
        Deklar.tabplan2(5, 229) = 0.71
        Deklar.tabplan3(5, 229) = 1059.38

        Deklar.tabplan1(5, 230) = 5
        Deklar.tabplan2(5, 230) = 1.3
        Deklar.tabplan3(5, 230) = 543.92

        Deklar.tabplan1(5, 231) = 4
        Deklar.tabplan2(5, 231) = 2.32
        Deklar.tabplan3(5, 231) = 1066.5

        Deklar.tabplan1(5, 232) = 4
        Deklar.tabplan2(5, 232) = 0.48
        Deklar.tabplan3(5, 232) = 21.34

        Deklar.tabplan1(5, 233) = 3
        Deklar.tabplan2(5, 233) = 3
        Deklar.tabplan3(5, 233) = 412.37

        Deklar.tabplan1(5, 234) = 2
        Deklar.tabplan2(5, 234) = 0.4
        Deklar.tabplan3(5, 234) = 639.9

        Deklar.tabplan1(5, 235) = 2
        Deklar.tabplan2(5, 235) = 4.26
        Deklar.tabplan3(5, 235) = 199.07

        Deklar.tabplan1(5, 236) = 2
        Deklar.tabplan2(5, 236) = 4.91
        Deklar.tabplan3(5, 236) = 625.67

        Deklar.tabplan1(5, 237) = 2
        Deklar.tabplan2(5, 237) = 4.26
        Deklar.tabplan3(5, 237) = 206.19

        ' The amplitudes here are 1 with two-decimal phases. A phase rounded by up to 0.005 moves
        ' such a term by at most about 0.005 on the same scale as the amplitudes.
        Deklar.tabplan1(5, 238) = 1
        Deklar.tabplan2(5, 238) = 5.26
        Deklar.tabplan3(5, 238) = 1052.27

        Deklar.tabplan1(5, 239) = 1
        Deklar.tabplan2(5, 239) = 4.72
        Deklar.tabplan3(5, 239) = 95.98

        Deklar.tabplan1(5, 240) = 1
        Deklar.tabplan2(5, 240) = 1.29
        Deklar.tabplan3(5, 240) = 1589.07

        ' The sixth block, columns 241 to 245, is the shortest of the first run at only five
        ' terms.
        Deklar.tabplan1(5, 241) = 50
        Deklar.tabplan2(5, 241) = 5.26
        ' All five frequencies in block six are written to two decimals, the fewest of any block.
        Deklar.tabplan3(5, 241) = 7.11

        Deklar.tabplan1(5, 242) = 16
        Deklar.tabplan2(5, 242) = 5.25
        Deklar.tabplan3(5, 242) = 14.23

        Deklar.tabplan1(5, 243) = 4
        Deklar.tabplan2(5, 243) = 0.01
        Deklar.tabplan3(5, 243) = 536.8

        Deklar.tabplan1(5, 244) = 2
        Deklar.tabplan2(5, 244) = 1.1
        Deklar.tabplan3(5, 244) = 522.58

        ' This last term of the block is a fixed amount of amplitude 1 with phase 3.14, so it
        ' flips sign like column 223.
        Deklar.tabplan1(5, 245) = 1
        Deklar.tabplan2(5, 245) = 3.14
        Deklar.tabplan3(5, 245) = 0

        ' A new run of blocks begins here (246–271). The jump from 1 to 2268616 marks the
        ' boundary. It opens with the same frequency as column 2, 529.6909651, at full precision.
        Deklar.tabplan1(5, 246) = 2268616
        Deklar.tabplan2(5, 246) = 3.5585261
        Deklar.tabplan3(5, 246) = 529.6909651

        ' This zero-frequency term is second by amplitude in its block, not first.
        Deklar.tabplan1(5, 247) = 110090
        Deklar.tabplan2(5, 247) = 0
        Deklar.tabplan3(5, 247) = 0

        Deklar.tabplan1(5, 248) = 109972
        Deklar.tabplan2(5, 248) = 3.908093
        ' Column 248's amplitude 109972 is nearly equal to column 247's 110090, yet one term is
        ' periodic and the other is fixed. Amplitude alone does not tell the kinds apart; the
        ' frequency column does.
        Deklar.tabplan3(5, 248) = 1059.38193

        Deklar.tabplan1(5, 249) = 8101
        Deklar.tabplan2(5, 249) = 3.6051
        Deklar.tabplan3(5, 249) = 522.5774

        Deklar.tabplan1(5, 250) = 6438
        Deklar.tabplan2(5, 250) = 0.3063
        Deklar.tabplan3(5, 250) = 536.8045

        Deklar.tabplan1(5, 251) = 6044
        Deklar.tabplan2(5, 251) = 4.2588
        Deklar.tabplan3(5, 251) = 1589.0729

        Deklar.tabplan1(5, 252) = 1107
        Deklar.tabplan2(5, 252) = 2.9853
        Deklar.tabplan3(5, 252) = 1162.4747

        Deklar.tabplan1(5, 253) = 944
        Deklar.tabplan2(5, 253) = 1.675
        Deklar.tabplan3(5, 253) = 426.598

        Deklar.tabplan1(5, 254) = 942
        Deklar.tabplan2(5, 254) = 2.936
        Deklar.tabplan3(5, 254) = 1052.268

        Deklar.tabplan1(5, 255) = 894
        Deklar.tabplan2(5, 255) = 1.754
        ' In this block the 7.114 term ranks tenth by amplitude, 894, while it was the top
        ' periodic term in blocks three to six. The same frequencies appear in a different order
        ' in each block, so no column position within a block can be assumed to hold a given
        ' frequency.
        Deklar.tabplan3(5, 255) = 7.114

        Deklar.tabplan1(5, 256) = 836
        Deklar.tabplan2(5, 256) = 5.179
        Deklar.tabplan3(5, 256) = 103.093

        Deklar.tabplan1(5, 257) = 767
        Deklar.tabplan2(5, 257) = 2.155
        Deklar.tabplan3(5, 257) = 632.784

        Deklar.tabplan1(5, 258) = 684
        Deklar.tabplan2(5, 258) = 3.678
        Deklar.tabplan3(5, 258) = 213.299

        Deklar.tabplan1(5, 259) = 629
        Deklar.tabplan2(5, 259) = 0.643
        Deklar.tabplan3(5, 259) = 1066.4955

        Deklar.tabplan1(5, 260) = 559
        Deklar.tabplan2(5, 260) = 0.014
        ' Phase 0.014 is close to zero but written out, not dropped. A zero phase is written as 0
        ' in this table, so a phase of 0.014 must not be rounded away in an edit.
        Deklar.tabplan3(5, 260) = 846.083

        Deklar.tabplan1(5, 261) = 532
        Deklar.tabplan2(5, 261) = 2.703
        Deklar.tabplan3(5, 261) = 110.206

        Deklar.tabplan1(5, 262) = 464
        Deklar.tabplan2(5, 262) = 1.173
        Deklar.tabplan3(5, 262) = 949.176

        Deklar.tabplan1(5, 263) = 431
        Deklar.tabplan2(5, 263) = 2.608
        Deklar.tabplan3(5, 263) = 419.485

        Deklar.tabplan1(5, 264) = 351
        Deklar.tabplan2(5, 264) = 4.611
        Deklar.tabplan3(5, 264) = 2118.764

        Deklar.tabplan1(5, 265) = 132
        Deklar.tabplan2(5, 265) = 4.778
        Deklar.tabplan3(5, 265) = 742.99

        Deklar.tabplan1(5, 266) = 123
        Deklar.tabplan2(5, 266) = 3.35
        Deklar.tabplan3(5, 266) = 1692.166

        Deklar.tabplan1(5, 267) = 116
        Deklar.tabplan2(5, 267) = 1.387
        Deklar.tabplan3(5, 267) = 323.505

        Deklar.tabplan1(5, 268) = 115
        Deklar.tabplan2(5, 268) = 5.049
        Deklar.tabplan3(5, 268) = 316.392

        Deklar.tabplan1(5, 269) = 104
        Deklar.tabplan2(5, 269) = 3.701
        Deklar.tabplan3(5, 269) = 515.464

        Deklar.tabplan1(5, 270) = 103
        Deklar.tabplan2(5, 270) = 2.319
        Deklar.tabplan3(5, 270) = 1478.867

        Deklar.tabplan1(5, 271) = 102
        Deklar.tabplan2(5, 271) = 3.153
        Deklar.tabplan3(5, 271) = 1581.959

        ' The block covering columns 272 to 293 has 22 terms.
        Deklar.tabplan1(5, 272) = 177352
        Deklar.tabplan2(5, 272) = 5.701665
        ' Block 272–293 opens with 529.690965 at six decimals. That is one digit fewer than column
        ' 246's 529.6909651, matching the smaller amplitude.
        Deklar.tabplan3(5, 272) = 529.690965

        Deklar.tabplan1(5, 273) = 3230
        Deklar.tabplan2(5, 273) = 5.7794
        Deklar.tabplan3(5, 273) = 1059.3819

        Deklar.tabplan1(5, 274) = 3081
        Deklar.tabplan2(5, 274) = 5.4746
        Deklar.tabplan3(5, 274) = 522.5774

        Deklar.tabplan1(5, 275) = 2212
        Deklar.tabplan2(5, 275) = 4.7348
        Deklar.tabplan3(5, 275) = 536.8045

        ' Phase 3.1416 with zero frequency; see the note at column 223.
        Deklar.tabplan1(5, 276) = 1694
        Deklar.tabplan2(5, 276) = 3.1416
        Deklar.tabplan3(5, 276) = 0

        Deklar.tabplan1(5, 277) = 346
        Deklar.tabplan2(5, 277) = 4.746
        Deklar.tabplan3(5, 277) = 1052.268

        Deklar.tabplan1(5, 278) = 234
        Deklar.tabplan2(5, 278) = 5.189
        Deklar.tabplan3(5, 278) = 1066.4955

        Deklar.tabplan1(5, 279) = 196
        Deklar.tabplan2(5, 279) = 6.186
        Deklar.tabplan3(5, 279) = 7.114

        Deklar.tabplan1(5, 280) = 150
        Deklar.tabplan2(5, 280) = 3.927
        Deklar.tabplan3(5, 280) = 1589.073

        Deklar.tabplan1(5, 281) = 114
        Deklar.tabplan2(5, 281) = 3.439
        Deklar.tabplan3(5, 281) = 632.784

        Deklar.tabplan1(5, 282) = 97
        Deklar.tabplan2(5, 282) = 2.91
        Deklar.tabplan3(5, 282) = 949.18

        Deklar.tabplan1(5, 283) = 82
        Deklar.tabplan2(5, 283) = 5.08
        Deklar.tabplan3(5, 283) = 1162.47

        Deklar.tabplan1(5, 284) = 77
        Deklar.tabplan2(5, 284) = 2.51
        Deklar.tabplan3(5, 284) = 103.09

        Deklar.tabplan1(5, 285) = 77
        Deklar.tabplan2(5, 285) = 0.61
        Deklar.tabplan3(5, 285) = 419.48

        Deklar.tabplan1(5, 286) = 74
        Deklar.tabplan2(5, 286) = 5.5
        Deklar.tabplan3(5, 286) = 515.46

        Deklar.tabplan1(5, 287) = 61
        Deklar.tabplan2(5, 287) = 5.45
        Deklar.tabplan3(5, 287) = 213.3

        Deklar.tabplan1(5, 288) = 50
        Deklar.tabplan2(5, 288) = 3.95
        Deklar.tabplan3(5, 288) = 735.88

        Deklar.tabplan1(5, 289) = 46
        Deklar.tabplan2(5, 289) = 0.54
        Deklar.tabplan3(5, 289) = 110.21

        Deklar.tabplan1(5, 290) = 45
        Deklar.tabplan2(5, 290) = 1.9
        Deklar.tabplan3(5, 290) = 846.08

        Deklar.tabplan1(5, 291) = 37
        Deklar.tabplan2(5, 291) = 4.7
        Deklar.tabplan3(5, 291) = 543.92

        Deklar.tabplan1(5, 292) = 36
        Deklar.tabplan2(5, 292) = 6.11
        Deklar.tabplan3(5, 292) = 316.39

        Deklar.tabplan1(5, 293) = 32
        Deklar.tabplan2(5, 293) = 4.92
        Deklar.tabplan3(5, 293) = 1581.96

        ' The block covering columns 294 to 307 has 14 terms.
        Deklar.tabplan1(5, 294) = 8094
        Deklar.tabplan2(5, 294) = 1.4632
        ' Block 294–307 opens with 529.691, three decimals, for an amplitude of 8094.
        Deklar.tabplan3(5, 294) = 529.691

        Deklar.tabplan1(5, 295) = 813
        Deklar.tabplan2(5, 295) = 3.1416
        Deklar.tabplan3(5, 295) = 0

        Deklar.tabplan1(5, 296) = 742
        Deklar.tabplan2(5, 296) = 0.957
        Deklar.tabplan3(5, 296) = 522.577

        Deklar.tabplan1(5, 297) = 399
        Deklar.tabplan2(5, 297) = 2.899
        Deklar.tabplan3(5, 297) = 536.805

        Deklar.tabplan1(5, 298) = 342
        Deklar.tabplan2(5, 298) = 1.447
        Deklar.tabplan3(5, 298) = 1059.382

        Deklar.tabplan1(5, 299) = 74
        Deklar.tabplan2(5, 299) = 0.41
        Deklar.tabplan3(5, 299) = 1052.27

        Deklar.tabplan1(5, 300) = 46
        Deklar.tabplan2(5, 300) = 3.48
        Deklar.tabplan3(5, 300) = 1066.5

        Deklar.tabplan1(5, 301) = 30
        Deklar.tabplan2(5, 301) = 1.93
        Deklar.tabplan3(5, 301) = 1589.07

        Deklar.tabplan1(5, 302) = 29
        Deklar.tabplan2(5, 302) = 0.99
        Deklar.tabplan3(5, 302) = 515.46

        Deklar.tabplan1(5, 303) = 23
        Deklar.tabplan2(5, 303) = 4.27
        Deklar.tabplan3(5, 303) = 7.11

        Deklar.tabplan1(5, 304) = 14
        Deklar.tabplan2(5, 304) = 2.92
        Deklar.tabplan3(5, 304) = 543.92

        Deklar.tabplan1(5, 305) = 12
        Deklar.tabplan2(5, 305) = 5.22
        Deklar.tabplan3(5, 305) = 632.78

        Deklar.tabplan1(5, 306) = 11
        Deklar.tabplan2(5, 306) = 4.88
        Deklar.tabplan3(5, 306) = 949.18

        Deklar.tabplan1(5, 307) = 6
        Deklar.tabplan2(5, 307) = 6.21
        Deklar.tabplan3(5, 307) = 1045.155

        ' The block covering columns 308 to 316 has 9 terms.
        Deklar.tabplan1(5, 308) = 252
        Deklar.tabplan2(5, 308) = 3.381
        ' Apart from the fixed term at column 316, each frequency in this block is 529.69 or
        ' 1059.38 shifted by 0, 7.11 or 14.23. For example, 515.46 = 529.69 − 14.23 and 543.92 =
        ' 529.69 + 14.23.
        Deklar.tabplan3(5, 308) = 529.691

        Deklar.tabplan1(5, 309) = 122
        Deklar.tabplan2(5, 309) = 2.733
        Deklar.tabplan3(5, 309) = 522.577

        Deklar.tabplan1(5, 310) = 49
        Deklar.tabplan2(5, 310) = 1.04
        Deklar.tabplan3(5, 310) = 536.8

        Deklar.tabplan1(5, 311) = 11
        Deklar.tabplan2(5, 311) = 2.31
        Deklar.tabplan3(5, 311) = 1052.27

        Deklar.tabplan1(5, 312) = 8
        Deklar.tabplan2(5, 312) = 2.77
        Deklar.tabplan3(5, 312) = 515.46

        Deklar.tabplan1(5, 313) = 7
        Deklar.tabplan2(5, 313) = 4.25
        Deklar.tabplan3(5, 313) = 1059.38

        Deklar.tabplan1(5, 314) = 6
        Deklar.tabplan2(5, 314) = 1.78
        Deklar.tabplan3(5, 314) = 1066.5

        Deklar.tabplan1(5, 315) = 4
        Deklar.tabplan2(5, 315) = 1.13
        Deklar.tabplan3(5, 315) = 543.92

        ' This is a fixed term of amplitude 3 whose phase 3.14 makes it count negatively, as at
        ' column 223.
        Deklar.tabplan1(5, 316) = 3
        Deklar.tabplan2(5, 316) = 3.14
        Deklar.tabplan3(5, 316) = 0

        ' The block covering columns 317 to 323 has 7 terms and closes the second run of blocks.
        Deklar.tabplan1(5, 317) = 15
        Deklar.tabplan2(5, 317) = 4.53
        ' Columns 317 and 323 both have frequency 522.58 but different amplitudes and phases. Two
        ' terms can share a frequency within one block, not only across blocks.
        Deklar.tabplan3(5, 317) = 522.58

        Deklar.tabplan1(5, 318) = 5
        Deklar.tabplan2(5, 318) = 4.47
        Deklar.tabplan3(5, 318) = 529.69

        Deklar.tabplan1(5, 319) = 4
        Deklar.tabplan2(5, 319) = 5.44
        Deklar.tabplan3(5, 319) = 536.8

        ' Phase and frequency are both zero here, so this adds a fixed +3, unlike the sign-flipped
        ' 3 at column 316.
        Deklar.tabplan1(5, 320) = 3
        Deklar.tabplan2(5, 320) = 0
        Deklar.tabplan3(5, 320) = 0

        Deklar.tabplan1(5, 321) = 2
        Deklar.tabplan2(5, 321) = 4.52
        Deklar.tabplan3(5, 321) = 515.46

        Deklar.tabplan1(5, 322) = 1
        Deklar.tabplan2(5, 322) = 4.2
        Deklar.tabplan3(5, 322) = 1052.27

        Deklar.tabplan1(5, 323) = 1
        Deklar.tabplan2(5, 323) = 0.09
        Deklar.tabplan3(5, 323) = 522.58

        ' The third run of blocks starts here (324–369). Its fixed term 520887429 is about twenty
        ' times the next amplitude. It lies between 2^28 and 2^29, where Single steps by 32, so a
        ' Single array would store it as 520887424. Column 1 has the same issue: 59954691 would
        ' become 59954692.
        Deklar.tabplan1(5, 324) = 520887429
        Deklar.tabplan2(5, 324) = 0
        Deklar.tabplan3(5, 324) = 0

        ' At eleven significant digits, 529.69096509 is the most precise frequency in the table,
        ' and Single keeps about seven. If the reader multiplies it by a time value, any dropped
        ' digit is scaled by that value, so tabplan3 must stay Double.
        Deklar.tabplan1(5, 325) = 25209327
        Deklar.tabplan2(5, 325) = 3.4910864
        Deklar.tabplan3(5, 325) = 529.69096509

        Deklar.tabplan1(5, 326) = 610600
        Deklar.tabplan2(5, 326) = 3.841154
        ' Block seven keeps five or six decimals in its frequencies for far longer than other
        ' blocks. Columns 327 and 328 even add a sixth decimal (632.783739, 522.577418) where the
        ' first block stopped at five.
        Deklar.tabplan3(5, 326) = 1059.38193

        Deklar.tabplan1(5, 327) = 282029
        Deklar.tabplan2(5, 327) = 2.574199
        ' 632.783739 − 529.69096509 = 103.09277391, which matches column 333's 103.09277 to five
        ' decimals.
        Deklar.tabplan3(5, 327) = 632.783739

        Deklar.tabplan1(5, 328) = 187647
        Deklar.tabplan2(5, 328) = 2.075904
        ' 529.69096509 − 7.11355 = 522.57741509, which rounds to the six-decimal 522.577418
        ' written here.
        Deklar.tabplan3(5, 328) = 522.577418

        Deklar.tabplan1(5, 329) = 86793
        Deklar.tabplan2(5, 329) = 0.71001
        Deklar.tabplan3(5, 329) = 419.48464

        Deklar.tabplan1(5, 330) = 72063
        Deklar.tabplan2(5, 330) = 0.21466
        Deklar.tabplan3(5, 330) = 536.80451

        Deklar.tabplan1(5, 331) = 65517
        Deklar.tabplan2(5, 331) = 5.97996
        Deklar.tabplan3(5, 331) = 316.39187

        Deklar.tabplan1(5, 332) = 30135
        Deklar.tabplan2(5, 332) = 2.16132
        Deklar.tabplan3(5, 332) = 949.17561

        Deklar.tabplan1(5, 333) = 29135
        Deklar.tabplan2(5, 333) = 1.67759
        Deklar.tabplan3(5, 333) = 103.09277

        Deklar.tabplan1(5, 334) = 23947
        Deklar.tabplan2(5, 334) = 0.27458
        Deklar.tabplan3(5, 334) = 7.11355

        Deklar.tabplan1(5, 335) = 23453
        Deklar.tabplan2(5, 335) = 3.54023
        Deklar.tabplan3(5, 335) = 735.87651

        Deklar.tabplan1(5, 336) = 22284
        Deklar.tabplan2(5, 336) = 4.19363
        Deklar.tabplan3(5, 336) = 1589.0729

        Deklar.tabplan1(5, 337) = 13033
        Deklar.tabplan2(5, 337) = 2.96043
        Deklar.tabplan3(5, 337) = 1162.4747

        Deklar.tabplan1(5, 338) = 12749
        Deklar.tabplan2(5, 338) = 2.7155
        Deklar.tabplan3(5, 338) = 1052.26838

        Deklar.tabplan1(5, 339) = 9703
        Deklar.tabplan2(5, 339) = 1.9067
        Deklar.tabplan3(5, 339) = 206.1855

        Deklar.tabplan1(5, 340) = 9161
        Deklar.tabplan2(5, 340) = 4.4135
        Deklar.tabplan3(5, 340) = 213.2991

        Deklar.tabplan1(5, 341) = 7895
        Deklar.tabplan2(5, 341) = 2.4791
        Deklar.tabplan3(5, 341) = 426.5982

        Deklar.tabplan1(5, 342) = 7058
        Deklar.tabplan2(5, 342) = 2.1818
        Deklar.tabplan3(5, 342) = 1265.5675

        Deklar.tabplan1(5, 343) = 6138
        Deklar.tabplan2(5, 343) = 6.2642
        ' 846.0828 = 529.69096509 + 316.39187 = 846.08283509, matching column 22's value.
        Deklar.tabplan3(5, 343) = 846.0828

        Deklar.tabplan1(5, 344) = 5477
        Deklar.tabplan2(5, 344) = 5.6573
        Deklar.tabplan3(5, 344) = 639.8973

        Deklar.tabplan1(5, 345) = 4170
        Deklar.tabplan2(5, 345) = 2.0161
        Deklar.tabplan3(5, 345) = 515.4639

        Deklar.tabplan1(5, 346) = 4137
        Deklar.tabplan2(5, 346) = 2.7222
        Deklar.tabplan3(5, 346) = 625.6702

        Deklar.tabplan1(5, 347) = 3503
        Deklar.tabplan2(5, 347) = 0.5653
        Deklar.tabplan3(5, 347) = 1066.4955

        Deklar.tabplan1(5, 348) = 2617
        Deklar.tabplan2(5, 348) = 2.0099
        Deklar.tabplan3(5, 348) = 1581.9593

        Deklar.tabplan1(5, 349) = 2500
        Deklar.tabplan2(5, 349) = 4.5518
        Deklar.tabplan3(5, 349) = 838.9693

        Deklar.tabplan1(5, 350) = 2128
        Deklar.tabplan2(5, 350) = 6.1275
        ' 742.9901 keeps four decimals here, while column 33 writes it as 742.99. At four decimals
        ' the sum 529.69096509 + 213.2991 = 742.99006509 can be checked directly.
        Deklar.tabplan3(5, 350) = 742.9901

        Deklar.tabplan1(5, 351) = 1912
        Deklar.tabplan2(5, 351) = 0.8562
        Deklar.tabplan3(5, 351) = 412.3711

        Deklar.tabplan1(5, 352) = 1611
        Deklar.tabplan2(5, 352) = 3.0887
        Deklar.tabplan3(5, 352) = 1368.6603

        Deklar.tabplan1(5, 353) = 1479
        Deklar.tabplan2(5, 353) = 2.6803
        Deklar.tabplan3(5, 353) = 1478.8666

        Deklar.tabplan1(5, 354) = 1231
        Deklar.tabplan2(5, 354) = 1.8904
        Deklar.tabplan3(5, 354) = 323.5054

        Deklar.tabplan1(5, 355) = 1217
        Deklar.tabplan2(5, 355) = 1.8017
        ' 110.2063 = 103.09277 + 7.11355 = 110.20632, written to four decimals as at column 19.
        Deklar.tabplan3(5, 355) = 110.2063

        Deklar.tabplan1(5, 356) = 1015
        Deklar.tabplan2(5, 356) = 1.3867
        Deklar.tabplan3(5, 356) = 454.9094

        Deklar.tabplan1(5, 357) = 999
        Deklar.tabplan2(5, 357) = 2.872
        Deklar.tabplan3(5, 357) = 309.278

        Deklar.tabplan1(5, 358) = 961
        Deklar.tabplan2(5, 358) = 4.549
        Deklar.tabplan3(5, 358) = 2118.764

        Deklar.tabplan1(5, 359) = 886
        Deklar.tabplan2(5, 359) = 4.148
        Deklar.tabplan3(5, 359) = 533.623

        Deklar.tabplan1(5, 360) = 821
        Deklar.tabplan2(5, 360) = 1.593
        ' 1898.351 = 1589.0729 + 309.278 = 1898.3509. It appears here and at column 54, with
        ' different amplitudes and phases.
        Deklar.tabplan3(5, 360) = 1898.351

        Deklar.tabplan1(5, 361) = 812
        Deklar.tabplan2(5, 361) = 5.941
        Deklar.tabplan3(5, 361) = 909.819

        Deklar.tabplan1(5, 362) = 777
        Deklar.tabplan2(5, 362) = 3.677
        Deklar.tabplan3(5, 362) = 728.763

        Deklar.tabplan1(5, 363) = 727
        Deklar.tabplan2(5, 363) = 3.988
        Deklar.tabplan3(5, 363) = 1155.361

        Deklar.tabplan1(5, 364) = 655
        Deklar.tabplan2(5, 364) = 2.791
        Deklar.tabplan3(5, 364) = 1685.052

        Deklar.tabplan1(5, 365) = 654
        Deklar.tabplan2(5, 365) = 3.382
        Deklar.tabplan3(5, 365) = 1692.166

        Deklar.tabplan1(5, 366) = 621
        Deklar.tabplan2(5, 366) = 4.823
        Deklar.tabplan3(5, 366) = 956.289

        Deklar.tabplan1(5, 367) = 615
        Deklar.tabplan2(5, 367) = 2.276
        Deklar.tabplan3(5, 367) = 942.062

        Deklar.tabplan1(5, 368) = 562
        Deklar.tabplan2(5, 368) = 0.081
        Deklar.tabplan3(5, 368) = 543.918

        Deklar.tabplan1(5, 369) = 542
        Deklar.tabplan2(5, 369) = 0.284
        ' Block seven ends at amplitude 542, the highest closing amplitude of any block. The next
        ' column therefore jumps from 542 to 1271802.
        Deklar.tabplan3(5, 369) = 525.759

        ' The block covering columns 370 to 412 has 43 terms.
        Deklar.tabplan1(5, 370) = 1271802
        Deklar.tabplan2(5, 370) = 2.6493751
        ' Block 370–412 opens with the full seven-decimal 529.6909651, as columns 2 and 246 do.
        Deklar.tabplan3(5, 370) = 529.6909651

        Deklar.tabplan1(5, 371) = 61662
        Deklar.tabplan2(5, 371) = 3.00076
        Deklar.tabplan3(5, 371) = 1059.38193

        Deklar.tabplan1(5, 372) = 53444
        Deklar.tabplan2(5, 372) = 3.89718
        Deklar.tabplan3(5, 372) = 522.57742

        ' This zero-frequency term is fourth in its block by amplitude.
        Deklar.tabplan1(5, 373) = 41390
        Deklar.tabplan2(5, 373) = 0
        Deklar.tabplan3(5, 373) = 0

        Deklar.tabplan1(5, 374) = 31185
        Deklar.tabplan2(5, 374) = 4.88277
        Deklar.tabplan3(5, 374) = 536.80451

        Deklar.tabplan1(5, 375) = 11847
        Deklar.tabplan2(5, 375) = 2.4133
        Deklar.tabplan3(5, 375) = 419.48464

        Deklar.tabplan1(5, 376) = 9166
        Deklar.tabplan2(5, 376) = 4.7598
        Deklar.tabplan3(5, 376) = 7.1135

        Deklar.tabplan1(5, 377) = 3404
        Deklar.tabplan2(5, 377) = 3.3469
        Deklar.tabplan3(5, 377) = 1589.0729

        Deklar.tabplan1(5, 378) = 3203
        Deklar.tabplan2(5, 378) = 5.2108
        Deklar.tabplan3(5, 378) = 735.8765

        Deklar.tabplan1(5, 379) = 3176
        Deklar.tabplan2(5, 379) = 2.793
        Deklar.tabplan3(5, 379) = 103.0928

        Deklar.tabplan1(5, 380) = 2806
        Deklar.tabplan2(5, 380) = 3.7422
        Deklar.tabplan3(5, 380) = 515.4639

        Deklar.tabplan1(5, 381) = 2677
        Deklar.tabplan2(5, 381) = 4.3305
        Deklar.tabplan3(5, 381) = 1052.2684

        Deklar.tabplan1(5, 382) = 2600
        Deklar.tabplan2(5, 382) = 3.6344
        Deklar.tabplan3(5, 382) = 206.1855

        Deklar.tabplan1(5, 383) = 2412
        Deklar.tabplan2(5, 383) = 1.4695
        Deklar.tabplan3(5, 383) = 426.5982

        Deklar.tabplan1(5, 384) = 2101
        Deklar.tabplan2(5, 384) = 3.9276
        ' 639.8973 = 529.6909651 + 110.2063 = 639.8972651, the same four-decimal value as column
        ' 24.
        Deklar.tabplan3(5, 384) = 639.8973

        Deklar.tabplan1(5, 385) = 1646
        Deklar.tabplan2(5, 385) = 5.3095
        Deklar.tabplan3(5, 385) = 1066.4955

        Deklar.tabplan1(5, 386) = 1641
        Deklar.tabplan2(5, 386) = 4.4163
        Deklar.tabplan3(5, 386) = 625.6702

        Deklar.tabplan1(5, 387) = 1050
        Deklar.tabplan2(5, 387) = 3.1611
        Deklar.tabplan3(5, 387) = 213.2991

        Deklar.tabplan1(5, 388) = 1025
        Deklar.tabplan2(5, 388) = 2.5543
        Deklar.tabplan3(5, 388) = 412.3711

        Deklar.tabplan1(5, 389) = 806
        Deklar.tabplan2(5, 389) = 2.678
        Deklar.tabplan3(5, 389) = 632.784

        Deklar.tabplan1(5, 390) = 741
        Deklar.tabplan2(5, 390) = 2.171
        Deklar.tabplan3(5, 390) = 1162.475

        Deklar.tabplan1(5, 391) = 677
        Deklar.tabplan2(5, 391) = 6.25
        Deklar.tabplan3(5, 391) = 838.969

        Deklar.tabplan1(5, 392) = 567
        Deklar.tabplan2(5, 392) = 4.577
        Deklar.tabplan3(5, 392) = 742.99

        Deklar.tabplan1(5, 393) = 485
        Deklar.tabplan2(5, 393) = 2.469
        Deklar.tabplan3(5, 393) = 949.176

        Deklar.tabplan1(5, 394) = 469
        Deklar.tabplan2(5, 394) = 4.71
        Deklar.tabplan3(5, 394) = 543.918

        Deklar.tabplan1(5, 395) = 445
        Deklar.tabplan2(5, 395) = 0.403
        ' 323.505 = 316.39187 + 7.113547 = 323.505417, matching column 37's value.
        Deklar.tabplan3(5, 395) = 323.505

        Deklar.tabplan1(5, 396) = 416
        Deklar.tabplan2(5, 396) = 5.368
        Deklar.tabplan3(5, 396) = 728.763

        Deklar.tabplan1(5, 397) = 402
        Deklar.tabplan2(5, 397) = 4.605
        Deklar.tabplan3(5, 397) = 309.278

        Deklar.tabplan1(5, 398) = 347
        Deklar.tabplan2(5, 398) = 4.681
        ' In this block the 14.227 term ranks near the bottom (amplitude 347), and 7.1135 ranks
        ' seventh at column 376. As in other blocks, rank by amplitude does not follow frequency.
        Deklar.tabplan3(5, 398) = 14.227

        Deklar.tabplan1(5, 399) = 338
        Deklar.tabplan2(5, 399) = 3.168
        Deklar.tabplan3(5, 399) = 956.289

        Deklar.tabplan1(5, 400) = 261
        Deklar.tabplan2(5, 400) = 5.343
        Deklar.tabplan3(5, 400) = 846.083

        Deklar.tabplan1(5, 401) = 247
        Deklar.tabplan2(5, 401) = 3.923
        Deklar.tabplan3(5, 401) = 942.062

        Deklar.tabplan1(5, 402) = 220
        Deklar.tabplan2(5, 402) = 4.842
        Deklar.tabplan3(5, 402) = 1368.66

        Deklar.tabplan1(5, 403) = 203
        Deklar.tabplan2(5, 403) = 5.6
        Deklar.tabplan3(5, 403) = 1155.361

        Deklar.tabplan1(5, 404) = 200
        Deklar.tabplan2(5, 404) = 4.439
        Deklar.tabplan3(5, 404) = 1045.155

        Deklar.tabplan1(5, 405) = 197
        Deklar.tabplan2(5, 405) = 3.706
        Deklar.tabplan3(5, 405) = 2118.764

        Deklar.tabplan1(5, 406) = 196
        Deklar.tabplan2(5, 406) = 3.759
        Deklar.tabplan3(5, 406) = 199.072

        Deklar.tabplan1(5, 407) = 184
        Deklar.tabplan2(5, 407) = 4.265
        Deklar.tabplan3(5, 407) = 95.979

        Deklar.tabplan1(5, 408) = 180
        Deklar.tabplan2(5, 408) = 4.402
        Deklar.tabplan3(5, 408) = 532.872

        Deklar.tabplan1(5, 409) = 170
        Deklar.tabplan2(5, 409) = 4.846
        ' 526.51 = 529.6909651 − 3.1814 = 526.5095651. Its partner 532.872, on the other side of
        ' 529.69, is at column 408.
        Deklar.tabplan3(5, 409) = 526.51

        Deklar.tabplan1(5, 410) = 146
        Deklar.tabplan2(5, 410) = 6.13
        Deklar.tabplan3(5, 410) = 533.623

        Deklar.tabplan1(5, 411) = 133
        Deklar.tabplan2(5, 411) = 1.322
        Deklar.tabplan3(5, 411) = 110.206

        Deklar.tabplan1(5, 412) = 132
        Deklar.tabplan2(5, 412) = 4.512
        Deklar.tabplan3(5, 412) = 525.759

        ' The block covering columns 413 to 448 has 36 terms.
        Deklar.tabplan1(5, 413) = 79645
        Deklar.tabplan2(5, 413) = 1.35866
        Deklar.tabplan3(5, 413) = 529.69097

        Deklar.tabplan1(5, 414) = 8252
        Deklar.tabplan2(5, 414) = 5.7777
        Deklar.tabplan3(5, 414) = 522.5774

        Deklar.tabplan1(5, 415) = 7030
        Deklar.tabplan2(5, 415) = 3.2748
        Deklar.tabplan3(5, 415) = 536.8045

        Deklar.tabplan1(5, 416) = 5314
        Deklar.tabplan2(5, 416) = 1.8384
        Deklar.tabplan3(5, 416) = 1059.3819

        Deklar.tabplan1(5, 417) = 1861
        Deklar.tabplan2(5, 417) = 2.9768
        Deklar.tabplan3(5, 417) = 7.1135

        Deklar.tabplan1(5, 418) = 964
        Deklar.tabplan2(5, 418) = 5.48
        Deklar.tabplan3(5, 418) = 515.464

        Deklar.tabplan1(5, 419) = 836
        Deklar.tabplan2(5, 419) = 4.199
        Deklar.tabplan3(5, 419) = 419.485

        ' Phase 3.142 with zero frequency makes this a fixed −498 under the cosine form noted at
        ' column 223.
        Deklar.tabplan1(5, 420) = 498
        Deklar.tabplan2(5, 420) = 3.142
        Deklar.tabplan3(5, 420) = 0

        Deklar.tabplan1(5, 421) = 427
        Deklar.tabplan2(5, 421) = 2.228
        Deklar.tabplan3(5, 421) = 639.897

        Deklar.tabplan1(5, 422) = 406
        Deklar.tabplan2(5, 422) = 3.783
        Deklar.tabplan3(5, 422) = 1066.4955

        Deklar.tabplan1(5, 423) = 377
        Deklar.tabplan2(5, 423) = 2.242
        Deklar.tabplan3(5, 423) = 1589.073

        Deklar.tabplan1(5, 424) = 363
        Deklar.tabplan2(5, 424) = 5.368
        Deklar.tabplan3(5, 424) = 206.186

        Deklar.tabplan1(5, 425) = 342
        Deklar.tabplan2(5, 425) = 6.099
        Deklar.tabplan3(5, 425) = 1052.268

        Deklar.tabplan1(5, 426) = 339
        Deklar.tabplan2(5, 426) = 6.127
        Deklar.tabplan3(5, 426) = 625.67

        Deklar.tabplan1(5, 427) = 333
        Deklar.tabplan2(5, 427) = 0.003
        ' Phase 0.003 is the smallest nonzero phase in the table. It is still written out, so
        ' editing or reformatting this value must not turn it into 0.
        Deklar.tabplan3(5, 427) = 426.598

        Deklar.tabplan1(5, 428) = 280
        Deklar.tabplan2(5, 428) = 4.262
        Deklar.tabplan3(5, 428) = 412.371

        Deklar.tabplan1(5, 429) = 257
        Deklar.tabplan2(5, 429) = 0.963
        Deklar.tabplan3(5, 429) = 632.784

        Deklar.tabplan1(5, 430) = 230
        Deklar.tabplan2(5, 430) = 0.705
        Deklar.tabplan3(5, 430) = 735.877

        Deklar.tabplan1(5, 431) = 201
        Deklar.tabplan2(5, 431) = 3.069
        Deklar.tabplan3(5, 431) = 543.918

        Deklar.tabplan1(5, 432) = 200
        Deklar.tabplan2(5, 432) = 4.429
        Deklar.tabplan3(5, 432) = 103.093

        Deklar.tabplan1(5, 433) = 139
        Deklar.tabplan2(5, 433) = 2.932
        Deklar.tabplan3(5, 433) = 14.227

        Deklar.tabplan1(5, 434) = 114
        Deklar.tabplan2(5, 434) = 0.787
        Deklar.tabplan3(5, 434) = 728.763

        Deklar.tabplan1(5, 435) = 95
        Deklar.tabplan2(5, 435) = 1.7
        ' 838.97 is 838.969 rounded to two decimals; 735.8765 + 103.09277 = 838.96927 confirms it.
        Deklar.tabplan3(5, 435) = 838.97

        Deklar.tabplan1(5, 436) = 86
        Deklar.tabplan2(5, 436) = 5.14
        Deklar.tabplan3(5, 436) = 323.51

        Deklar.tabplan1(5, 437) = 83
        Deklar.tabplan2(5, 437) = 0.06
        Deklar.tabplan3(5, 437) = 309.28

        Deklar.tabplan1(5, 438) = 80
        Deklar.tabplan2(5, 438) = 2.98
        Deklar.tabplan3(5, 438) = 742.99

        Deklar.tabplan1(5, 439) = 75
        Deklar.tabplan2(5, 439) = 1.6
        Deklar.tabplan3(5, 439) = 956.29

        Deklar.tabplan1(5, 440) = 70
        Deklar.tabplan2(5, 440) = 1.51
        Deklar.tabplan3(5, 440) = 213.3

        Deklar.tabplan1(5, 441) = 67
        Deklar.tabplan2(5, 441) = 5.47
        Deklar.tabplan3(5, 441) = 199.07

        Deklar.tabplan1(5, 442) = 62
        Deklar.tabplan2(5, 442) = 6.1
        Deklar.tabplan3(5, 442) = 1045.155

        Deklar.tabplan1(5, 443) = 56
        Deklar.tabplan2(5, 443) = 0.96
        Deklar.tabplan3(5, 443) = 1162.47

        Deklar.tabplan1(5, 444) = 52
        Deklar.tabplan2(5, 444) = 5.58
        Deklar.tabplan3(5, 444) = 942.06

        Deklar.tabplan1(5, 445) = 50
        Deklar.tabplan2(5, 445) = 2.72
        Deklar.tabplan3(5, 445) = 532.87

        Deklar.tabplan1(5, 446) = 45
        Deklar.tabplan2(5, 446) = 5.52
        Deklar.tabplan3(5, 446) = 508.35

        Deklar.tabplan1(5, 447) = 44
        Deklar.tabplan2(5, 447) = 0.27
        Deklar.tabplan3(5, 447) = 526.51

        Deklar.tabplan1(5, 448) = 40
        Deklar.tabplan2(5, 448) = 5.95
        Deklar.tabplan3(5, 448) = 95.98

        ' The block covering columns 449 to 476 has 28 terms.
        Deklar.tabplan1(5, 449) = 3519
        Deklar.tabplan2(5, 449) = 6.058
        ' Block 449–476 opens with 529.691, three decimals, at amplitude 3519.
        Deklar.tabplan3(5, 449) = 529.691

        Deklar.tabplan1(5, 450) = 1073
        Deklar.tabplan2(5, 450) = 1.6732
        Deklar.tabplan3(5, 450) = 536.8045

        Deklar.tabplan1(5, 451) = 916
        Deklar.tabplan2(5, 451) = 1.413
        Deklar.tabplan3(5, 451) = 522.577

        Deklar.tabplan1(5, 452) = 342
        Deklar.tabplan2(5, 452) = 0.523
        Deklar.tabplan3(5, 452) = 1059.382

        Deklar.tabplan1(5, 453) = 255
        Deklar.tabplan2(5, 453) = 1.196
        Deklar.tabplan3(5, 453) = 7.114

        Deklar.tabplan1(5, 454) = 222
        Deklar.tabplan2(5, 454) = 0.952
        Deklar.tabplan3(5, 454) = 515.464

        ' Phase 3.14 with zero frequency; see column 223.
        Deklar.tabplan1(5, 455) = 90
        Deklar.tabplan2(5, 455) = 3.14
        Deklar.tabplan3(5, 455) = 0

        Deklar.tabplan1(5, 456) = 69
        Deklar.tabplan2(5, 456) = 2.27
        Deklar.tabplan3(5, 456) = 1066.5

        Deklar.tabplan1(5, 457) = 58
        Deklar.tabplan2(5, 457) = 1.41
        Deklar.tabplan3(5, 457) = 543.92

        Deklar.tabplan1(5, 458) = 58
        Deklar.tabplan2(5, 458) = 0.53
        Deklar.tabplan3(5, 458) = 639.9

        Deklar.tabplan1(5, 459) = 51
        Deklar.tabplan2(5, 459) = 5.98
        Deklar.tabplan3(5, 459) = 412.37

        Deklar.tabplan1(5, 460) = 47
        Deklar.tabplan2(5, 460) = 1.58
        Deklar.tabplan3(5, 460) = 625.67

        Deklar.tabplan1(5, 461) = 43
        Deklar.tabplan2(5, 461) = 6.12
        Deklar.tabplan3(5, 461) = 419.48

        Deklar.tabplan1(5, 462) = 37
        Deklar.tabplan2(5, 462) = 1.18
        Deklar.tabplan3(5, 462) = 14.23

        Deklar.tabplan1(5, 463) = 34
        Deklar.tabplan2(5, 463) = 1.67
        Deklar.tabplan3(5, 463) = 1052.27

        Deklar.tabplan1(5, 464) = 34
        Deklar.tabplan2(5, 464) = 0.85
        Deklar.tabplan3(5, 464) = 206.19

        Deklar.tabplan1(5, 465) = 31
        Deklar.tabplan2(5, 465) = 1.04
        Deklar.tabplan3(5, 465) = 1589.07

        Deklar.tabplan1(5, 466) = 30
        Deklar.tabplan2(5, 466) = 4.63
        ' 426.6 is 426.5982 rounded to two decimals, with the trailing zero dropped, and 426.5982
        ' is twice 213.2991.
        Deklar.tabplan3(5, 466) = 426.6

        Deklar.tabplan1(5, 467) = 21
        Deklar.tabplan2(5, 467) = 2.5
        Deklar.tabplan3(5, 467) = 728.76

        Deklar.tabplan1(5, 468) = 15
        Deklar.tabplan2(5, 468) = 0.89
        Deklar.tabplan3(5, 468) = 199.07

        Deklar.tabplan1(5, 469) = 14
        Deklar.tabplan2(5, 469) = 0.96
        Deklar.tabplan3(5, 469) = 508.35

        Deklar.tabplan1(5, 470) = 13
        Deklar.tabplan2(5, 470) = 1.5
        Deklar.tabplan3(5, 470) = 1045.155

        Deklar.tabplan1(5, 471) = 12
        Deklar.tabplan2(5, 471) = 2.61
        Deklar.tabplan3(5, 471) = 735.88

        Deklar.tabplan1(5, 472) = 12
        Deklar.tabplan2(5, 472) = 3.56
        Deklar.tabplan3(5, 472) = 323.51

        Deklar.tabplan1(5, 473) = 11
        Deklar.tabplan2(5, 473) = 1.79
        Deklar.tabplan3(5, 473) = 309.28

        Deklar.tabplan1(5, 474) = 11
        Deklar.tabplan2(5, 474) = 6.28
        ' Phase 6.28 is 0.0032 below 6.283185, one full turn in radians. Read that way, this term
        ' behaves almost like one with phase 0; column 96 has the same phase.
        Deklar.tabplan3(5, 474) = 956.29

        Deklar.tabplan1(5, 475) = 10
        Deklar.tabplan2(5, 475) = 6.26
        Deklar.tabplan3(5, 475) = 103.09

        Deklar.tabplan1(5, 476) = 9
        Deklar.tabplan2(5, 476) = 3.45
        Deklar.tabplan3(5, 476) = 838.97

        ' The block covering columns 477 to 491 has 15 terms.
        Deklar.tabplan1(5, 477) = 129
        Deklar.tabplan2(5, 477) = 0.084
        ' This block opens with 536.8045 at four decimals, while the next two terms, 529.691 and
        ' 522.58, have three and two. Columns are ranked by amplitude, not by frequency or
        ' precision.
        Deklar.tabplan3(5, 477) = 536.8045

        Deklar.tabplan1(5, 478) = 113
        Deklar.tabplan2(5, 478) = 4.249
        Deklar.tabplan3(5, 478) = 529.691

        Deklar.tabplan1(5, 479) = 83
        Deklar.tabplan2(5, 479) = 3.3
        Deklar.tabplan3(5, 479) = 522.58

        Deklar.tabplan1(5, 480) = 38
        Deklar.tabplan2(5, 480) = 2.73
        Deklar.tabplan3(5, 480) = 515.46

        Deklar.tabplan1(5, 481) = 27
        Deklar.tabplan2(5, 481) = 5.69
        Deklar.tabplan3(5, 481) = 7.11

        Deklar.tabplan1(5, 482) = 18
        Deklar.tabplan2(5, 482) = 5.4
        Deklar.tabplan3(5, 482) = 1059.38

        Deklar.tabplan1(5, 483) = 13
        Deklar.tabplan2(5, 483) = 6.02
        Deklar.tabplan3(5, 483) = 543.92

        Deklar.tabplan1(5, 484) = 9
        Deklar.tabplan2(5, 484) = 0.77
        Deklar.tabplan3(5, 484) = 1066.5

        Deklar.tabplan1(5, 485) = 8
        Deklar.tabplan2(5, 485) = 5.68
        Deklar.tabplan3(5, 485) = 14.23

        Deklar.tabplan1(5, 486) = 7
        Deklar.tabplan2(5, 486) = 1.43
        Deklar.tabplan3(5, 486) = 412.37

        Deklar.tabplan1(5, 487) = 6
        Deklar.tabplan2(5, 487) = 5.12
        Deklar.tabplan3(5, 487) = 639.9

        Deklar.tabplan1(5, 488) = 5
        Deklar.tabplan2(5, 488) = 3.34
        Deklar.tabplan3(5, 488) = 625.67

        Deklar.tabplan1(5, 489) = 3
        Deklar.tabplan2(5, 489) = 3.4
        Deklar.tabplan3(5, 489) = 1052.27

        Deklar.tabplan1(5, 490) = 3
        Deklar.tabplan2(5, 490) = 4.16
        Deklar.tabplan3(5, 490) = 728.76

        Deklar.tabplan1(5, 491) = 3
        Deklar.tabplan2(5, 491) = 2.9
        Deklar.tabplan3(5, 491) = 426.6

        ' This is the last block, columns 492 to 498. Column 498 is the highest index this method
        ' writes, so a reader that loops further would pick up whatever else the array holds
        ' there.
        Deklar.tabplan1(5, 492) = 11
        Deklar.tabplan2(5, 492) = 4.75
        ' The last block's frequencies are 536.8 and its neighbours 522.58, 515.46 and 543.92,
        ' with 7.11, 1059.38 and 1066.5 at the bottom. They are the same frequencies seen in
        ' earlier blocks, at two decimals.
        Deklar.tabplan3(5, 492) = 536.8

        Deklar.tabplan1(5, 493) = 4
        Deklar.tabplan2(5, 493) = 5.92
        Deklar.tabplan3(5, 493) = 522.58

        Deklar.tabplan1(5, 494) = 2
        Deklar.tabplan2(5, 494) = 5.57
        Deklar.tabplan3(5, 494) = 515.46

        Deklar.tabplan1(5, 495) = 2
        Deklar.tabplan2(5, 495) = 4.3
        Deklar.tabplan3(5, 495) = 543.92

        Deklar.tabplan1(5, 496) = 2
        Deklar.tabplan2(5, 496) = 3.69
        Deklar.tabplan3(5, 496) = 7.11

        Deklar.tabplan1(5, 497) = 2
        Deklar.tabplan2(5, 497) = 4.13
        Deklar.tabplan3(5, 497) = 1059.38

        Deklar.tabplan1(5, 498) = 2
        Deklar.tabplan2(5, 498) = 5.49
        ' This is the last assignment. The method keeps no count of the terms it wrote, so any
        ' loop over row 5 must carry the limit 498 itself. That limit has to change by hand if a
        ' term is added or removed here.
        Deklar.tabplan3(5, 498) = 1066.5

    End Sub

End Module
