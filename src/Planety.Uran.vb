Option Strict Off
Option Explicit On
Partial Module Planety

    ''' <summary>
    ''' Fills slot 7 of three parallel tables. tabplan1 gets each entry's amplitude, tabplan2 its
    ''' phase and tabplan3 its frequency, all under the same second index. Every second index from 1
    ''' to 393 is written exactly once in all three arrays, so a second call stores the same values
    ''' again. Only first index 7 is touched, and the arrays must accept a second index of 393 or
    ''' the last writes throw IndexOutOfRangeException.
    ''' </summary>
    Public Sub WczytajUrana()
        ' Entries form consecutive groups addressed only by position. Within a group amplitudes
        ' never increase, so a jump back up marks the first entry of a new group (at 92, 149, 184,
        ' 202, 206, 234, 254, 265, 269, 270, 329, 364, 382 and 392). Frequencies follow no order,
        ' so only amplitude shows the boundaries. Inserting or deleting an entry shifts every
        ' later index and moves those boundaries. 10 ^ 8 yields a Double, and this stores
        ' 548129294.
        tabplan1(7, 1) = 5.48129294 * 10 ^ 8
        ' Phase and frequency both zero: this lead entry contributes only its amplitude, at every
        ' moment.
        tabplan2(7, 1) = 0
        ' If tabplan2 or tabplan3 is still Nothing, one of these first writes throws
        ' NullReferenceException with tabplan1(7, 1) already stored. The method has no handler, so
        ' an exception partway through leaves the earlier entries of slot 7 set and the later ones
        ' as they were.
        tabplan3(7, 1) = 0
        ' 9.260408 * 10 ^ 6 = 9260408. The scaled form changes only how the literal is written,
        ' not the stored value.
        tabplan1(7, 2) = 9.260408 * 10 ^ 6
        ' Every phase in this method lies between 0 and about 6.28, within one turn of 2π. The
        ' frequency 74.7815986 comes back in most groups below, usually at or near the top. It is
        ' written with fewer digits as the amplitude shrinks: 74.781599, 74.7816, 74.782, 74.78.
        ' Changing it here leaves those copies as they are.
        tabplan2(7, 2) = 0.8910642 : tabplan3(7, 2) = 74.7815986
        ' 1.504248 * 10 ^ 6 = 1504248.
        tabplan1(7, 3) = 1.504248 * 10 ^ 6
        ' Frequency 1.4844727 is another value that most groups repeat: 1.48447 at 94, 1.484 at
        ' 154, 1.48 at 189, 1.4845 at 212 and 1.484473 at 279. Each copy is its own literal and is
        ' kept in step only by hand.
        tabplan2(7, 3) = 3.6271926 : tabplan3(7, 3) = 1.4844727
        ' 365982 is about a quarter of the 1504248 above it and still belongs to the same falling
        ' run. Frequency 73.297126 comes back as 73.297 at 103, 73.2971 at 210 and 336, 73.3 at
        ' 165 and 73.2971259 at 272.
        tabplan1(7, 4) = 365982
        tabplan2(7, 4) = 1.899622 : tabplan3(7, 4) = 73.297126
        tabplan1(7, 5) = 272328
        ' To the digits shown, 149.563197 is twice 74.7815986: 2 × 74.7815986 = 149.5631972. The
        ' copies at 97, 156, 207 and 273 keep that ratio at their own precision: 149.5632,
        ' 149.563, 149.5632 and 149.5631971.
        tabplan2(7, 5) = 3.358237 : tabplan3(7, 5) = 149.563197
        tabplan1(7, 6) = 70328
        ' The step from 272328 down to 70328 is a drop of about 3.9 times, yet it stays inside the
        ' group. Only a rise in amplitude starts a new group, however large a fall is.
        tabplan2(7, 6) = 5.39254 : tabplan3(7, 6) = 63.7359
        tabplan1(7, 7) = 68893
        ' Frequency 76.26607 comes back with the same digits at 333. It appears as 76.2661 at 99,
        ' 209 and 238, as 76.266 at 370, and as 76.266071 at 274, which has one digit more than
        ' this entry.
        tabplan2(7, 7) = 6.09292 : tabplan3(7, 7) = 76.26607
        tabplan1(7, 8) = 61999
        ' 2.96895 is repeated with all five decimals at 100 and 296. It is shortened to 2.969 at
        ' 223 and 363, and to 2.97 at 163 and 251.
        tabplan2(7, 8) = 2.26952 : tabplan3(7, 8) = 2.96895
        tabplan1(7, 9) = 61951
        ' 61999 and 61951 differ by only 48, and entries 84 and 85 are both 139. Code that finds
        ' group boundaries by comparing neighbours must treat an equal or smaller amplitude as
        ' continuing the current group. Otherwise it would split groups at ties.
        tabplan2(7, 9) = 2.85099 : tabplan3(7, 9) = 11.0457
        tabplan1(7, 10) = 26469
        ' Phase 3.14152 sits just below π, but frequency 71.81265 is nonzero, so this entry is not
        ' constant. Unlike at 202, 208, 266 and 332, a phase near π on its own marks nothing here.
        tabplan2(7, 10) = 3.14152 : tabplan3(7, 10) = 71.81265
        tabplan1(7, 11) = 25711
        ' 454.90937 is the largest frequency among the first 44 entries. Larger ones come later in
        ' this group: 984.6 at 45, 529.691 at 46, 456.394 at 71, 909.819 at 85 and 554.07 at 87.
        tabplan2(7, 11) = 6.1138 : tabplan3(7, 11) = 454.90937
        tabplan1(7, 12) = 21079
        ' 148.07872 recurs at 108, 213, 241, 261, 280 and 343, written with between two and six
        ' decimals.
        tabplan2(7, 12) = 4.36059 : tabplan3(7, 12) = 148.07872
        tabplan1(7, 13) = 17819
        ' Frequency 36.64856 returns only once, at 282, with the same digits. Not every frequency
        ' of this group has copies in several later groups.
        tabplan2(7, 13) = 1.74437 : tabplan3(7, 13) = 36.64856
        tabplan1(7, 14) = 14613
        ' 3.93215 keeps all five decimals at 98, 303 and 341. It drops to 3.932 at 153 and 371,
        ' and to 3.93 at 185 and 388.
        tabplan2(7, 14) = 4.73732 : tabplan3(7, 14) = 3.93215
        tabplan1(7, 15) = 11163
        ' To the digits shown, 224.3448 is three times the frequency of entry 2, since 3 ×
        ' 74.7815986 = 224.3447958. With entry 5 at twice that frequency, whole multiples of it
        ' occur more than once in this group.
        tabplan2(7, 15) = 5.82682 : tabplan3(7, 15) = 224.3448
        tabplan1(7, 16) = 10998
        ' 138.5175 recurs as 138.517 at 105, 217, 244 and 376, as 138.52 at 167 and 260, unchanged
        ' at 340, and as 138.517497 at 277.
        tabplan2(7, 16) = 0.48865 : tabplan3(7, 16) = 138.5175
        tabplan1(7, 17) = 9527
        ' 35.1641 recurs as 35.164 at 118, 230 and 355, and as 35.16409 at 285.
        tabplan2(7, 17) = 2.9552 : tabplan3(7, 17) = 35.1641
        tabplan1(7, 18) = 7546
        ' Unlike most frequencies of this group, 109.9457 returns in only one later group, at 283,
        ' as 109.94569.
        tabplan2(7, 18) = 5.2363 : tabplan3(7, 18) = 109.9457
        tabplan1(7, 19) = 4220
        ' 70.84945 keeps all five decimals at 101, 287, 335 and 366, even at amplitudes as small
        ' as 1233. It is cut to 70.849 or 70.85 only at 157, 191, 231 and 384.
        tabplan2(7, 19) = 3.2333 : tabplan3(7, 19) = 70.84945
        tabplan1(7, 20) = 4052
        tabplan2(7, 20) = 2.2775 : tabplan3(7, 20) = 151.0477
        tabplan1(7, 21) = 3490
        ' 146.5943 returns as 146.594 at 227 and as 146.59425 at 288.
        tabplan2(7, 21) = 5.4831 : tabplan3(7, 21) = 146.5943
        tabplan1(7, 22) = 3355
        ' 4.4534 returns only once, as 4.453 at 117.
        tabplan2(7, 22) = 1.0655 : tabplan3(7, 22) = 4.4534
        tabplan1(7, 23) = 3144
        ' 77.7505 comes back as 77.751 at 119 and 220, as 77.75 at 247, unchanged at 350, and as
        ' 77.75054 at 290.
        tabplan2(7, 23) = 4.752 : tabplan3(7, 23) = 77.7505
        tabplan1(7, 24) = 2927
        ' 9.5612 recurs unchanged at 312, as 9.561 at 109 and 358, and as 9.56 at 164 and 201.
        tabplan2(7, 24) = 4.629 : tabplan3(7, 24) = 9.5612
        tabplan1(7, 25) = 2922
        ' 85.8273 appears in most later groups: 85.827 at 104, 218 and 373, 85.83 at 161, 197 and
        ' 246, and 85.8273 at 291 and 337.
        tabplan2(7, 25) = 5.3524 : tabplan3(7, 25) = 85.8273
        tabplan1(7, 26) = 2273
        tabplan2(7, 26) = 4.366 : tabplan3(7, 26) = 70.3282
        tabplan1(7, 27) = 2149
        tabplan2(7, 27) = 0.6075 : tabplan3(7, 27) = 38.133
        tabplan1(7, 28) = 2051
        ' Frequency 0.1119 is small but not zero, so this entry still varies. It is a zero
        ' frequency, not a small one, that sets an entry apart as constant. Entry 124 rounds this
        ' value to 0.112.
        tabplan2(7, 28) = 1.5177 : tabplan3(7, 28) = 0.1119
        tabplan1(7, 29) = 1992
        tabplan2(7, 29) = 4.9244 : tabplan3(7, 29) = 277.035
        tabplan1(7, 30) = 1667
        ' 380.1278 recurs as 380.13 at 148 and 253, as 380.128 at 228, and as 380.12777 at 292.
        tabplan2(7, 30) = 3.6274 : tabplan3(7, 30) = 380.1278
        tabplan1(7, 31) = 1533
        tabplan2(7, 31) = 2.5859 : tabplan3(7, 31) = 52.6902
        tabplan1(7, 32) = 1376
        ' 65.2204 returns as 65.22 at 122, 181 and 353, and as 65.22037 at 304.
        tabplan2(7, 32) = 2.0428 : tabplan3(7, 32) = 65.2204
        tabplan1(7, 33) = 1372
        ' 111.4302 returns as 111.43 at 229 and as 111.43016 at 299.
        tabplan2(7, 33) = 4.1964 : tabplan3(7, 33) = 111.4302
        tabplan1(7, 34) = 1284
        tabplan2(7, 34) = 3.1135 : tabplan3(7, 34) = 202.2534
        tabplan1(7, 35) = 1282
        ' 222.8603 returns as 222.86 at 134, 224 and 250, and unchanged at 307.
        tabplan2(7, 35) = 0.5427 : tabplan3(7, 35) = 222.8603
        tabplan1(7, 36) = 1244
        ' 2.4477 returns as 2.448 at 111 and as 2.45 at 160.
        tabplan2(7, 36) = 0.9161 : tabplan3(7, 36) = 2.4477
        tabplan1(7, 37) = 1221
        tabplan2(7, 37) = 0.199 : tabplan3(7, 37) = 108.4612
        tabplan1(7, 38) = 1151
        tabplan2(7, 38) = 4.179 : tabplan3(7, 38) = 33.6796
        tabplan1(7, 39) = 1150
        ' 3.1814 recurs as 3.181 at 102, 155 and 381, and as 3.18 at 188.
        tabplan2(7, 39) = 0.9334 : tabplan3(7, 39) = 3.1814

        ' Blank lines between entries carry no meaning. Only the second index fixes where an entry
        ' sits.
        tabplan1(7, 40) = 1090
        ' 12.5302 recurs as 12.53 at 114 and 172, and unchanged at 325.
        tabplan2(7, 40) = 1.775 : tabplan3(7, 40) = 12.5302

        tabplan1(7, 41) = 1072
        tabplan2(7, 41) = 0.2356 : tabplan3(7, 41) = 62.2514

        tabplan1(7, 42) = 946
        ' 127.472 recurs at 121 and 380, as 127.47 at 174, and as 127.4718 at 300 and 345.
        tabplan2(7, 42) = 1.192 : tabplan3(7, 42) = 127.472

        tabplan1(7, 43) = 708
        ' 213.299 keeps the same digits at 221 and 362. It is written as 213.3 at 252 and as
        ' 213.2991 at 305.
        tabplan2(7, 43) = 5.183 : tabplan3(7, 43) = 213.299

        tabplan1(7, 44) = 653
        tabplan2(7, 44) = 0.966 : tabplan3(7, 44) = 78.714

        tabplan1(7, 45) = 628
        ' 984.6 is the largest frequency anywhere in the method. It recurs at 139 and 359 and,
        ' with more digits, as 984.60033 at 301.
        tabplan2(7, 45) = 0.182 : tabplan3(7, 45) = 984.6

        tabplan1(7, 46) = 607
        tabplan2(7, 46) = 5.432 : tabplan3(7, 46) = 529.691

        tabplan1(7, 47) = 559
        ' Frequency 0.521 appears nowhere else in the method, so changing it affects only this
        ' entry.
        tabplan2(7, 47) = 3.358 : tabplan3(7, 47) = 0.521

        tabplan1(7, 48) = 524
        tabplan2(7, 48) = 2.013 : tabplan3(7, 48) = 299.126

        tabplan1(7, 49) = 483
        ' 0.963 returns at 116 with the same digits.
        tabplan2(7, 49) = 2.106 : tabplan3(7, 49) = 0.963

        tabplan1(7, 50) = 471
        tabplan2(7, 50) = 1.407 : tabplan3(7, 50) = 184.727

        tabplan1(7, 51) = 467
        tabplan2(7, 51) = 0.415 : tabplan3(7, 51) = 145.11

        tabplan1(7, 52) = 434
        ' 183.243 recurs only at 310, as 183.2428.
        tabplan2(7, 52) = 5.521 : tabplan3(7, 52) = 183.243

        tabplan1(7, 53) = 405
        tabplan2(7, 53) = 5.987 : tabplan3(7, 53) = 8.077

        tabplan1(7, 54) = 399
        ' 415.5525 recurs only at 308, with the same digits.
        tabplan2(7, 54) = 0.338 : tabplan3(7, 54) = 415.5525

        tabplan1(7, 55) = 396
        tabplan2(7, 55) = 5.87 : tabplan3(7, 55) = 351.817

        tabplan1(7, 56) = 379
        ' 56.622 appears in one form or another at 112, 159, 193, 205, 321, 348, 372 and 387. As
        ' 56.62 it is also the frequency of the last entry written, 393.
        tabplan2(7, 56) = 2.35 : tabplan3(7, 56) = 56.622

        tabplan1(7, 57) = 310
        tabplan2(7, 57) = 5.833 : tabplan3(7, 57) = 145.631

        tabplan1(7, 58) = 300
        ' 22.091 recurs as 22.09 at 127 and 173.
        tabplan2(7, 58) = 5.644 : tabplan3(7, 58) = 22.091

        tabplan1(7, 59) = 294
        tabplan2(7, 59) = 5.839 : tabplan3(7, 59) = 39.618

        tabplan1(7, 60) = 252
        ' 221.376 is used only here, and the 225.829 that follows it also appears only once.
        tabplan2(7, 60) = 1.637 : tabplan3(7, 60) = 221.376

        tabplan1(7, 61) = 249
        tabplan2(7, 61) = 4.746 : tabplan3(7, 61) = 225.829

        tabplan1(7, 62) = 239
        tabplan2(7, 62) = 2.35 : tabplan3(7, 62) = 137.033

        tabplan1(7, 63) = 224
        tabplan2(7, 63) = 0.516 : tabplan3(7, 63) = 84.343

        tabplan1(7, 64) = 223
        tabplan2(7, 64) = 2.843 : tabplan3(7, 64) = 0.261

        tabplan1(7, 65) = 220
        tabplan2(7, 65) = 1.922 : tabplan3(7, 65) = 67.668

        tabplan1(7, 66) = 217
        tabplan2(7, 66) = 6.142 : tabplan3(7, 66) = 5.938

        tabplan1(7, 67) = 216
        tabplan2(7, 67) = 4.778 : tabplan3(7, 67) = 340.771

        tabplan1(7, 68) = 208
        tabplan2(7, 68) = 5.58 : tabplan3(7, 68) = 68.844

        tabplan1(7, 69) = 202
        ' Frequency 0.048 is the smallest nonzero frequency in the method. Because it is not
        ' exactly zero, this entry does not count among the constant ones.
        tabplan2(7, 69) = 1.297 : tabplan3(7, 69) = 0.048

        tabplan1(7, 70) = 199
        tabplan2(7, 70) = 0.956 : tabplan3(7, 70) = 152.532

        tabplan1(7, 71) = 194
        tabplan2(7, 71) = 1.888 : tabplan3(7, 71) = 456.394

        tabplan1(7, 72) = 193
        tabplan2(7, 72) = 0.916 : tabplan3(7, 72) = 453.425

        tabplan1(7, 73) = 187
        tabplan2(7, 73) = 1.319 : tabplan3(7, 73) = 0.16

        tabplan1(7, 74) = 182
        tabplan2(7, 74) = 3.536 : tabplan3(7, 74) = 79.235

        tabplan1(7, 75) = 173
        tabplan2(7, 75) = 1.539 : tabplan3(7, 75) = 160.609

        tabplan1(7, 76) = 172
        tabplan2(7, 76) = 5.68 : tabplan3(7, 76) = 219.891

        tabplan1(7, 77) = 170
        tabplan2(7, 77) = 3.677 : tabplan3(7, 77) = 5.417

        tabplan1(7, 78) = 169
        tabplan2(7, 78) = 5.879 : tabplan3(7, 78) = 18.159

        tabplan1(7, 79) = 165
        tabplan2(7, 79) = 1.424 : tabplan3(7, 79) = 106.977

        tabplan1(7, 80) = 163
        tabplan2(7, 80) = 3.05 : tabplan3(7, 80) = 112.915

        tabplan1(7, 81) = 158
        tabplan2(7, 81) = 0.738 : tabplan3(7, 81) = 54.175

        tabplan1(7, 82) = 147
        tabplan2(7, 82) = 1.263 : tabplan3(7, 82) = 59.804

        tabplan1(7, 83) = 143
        tabplan2(7, 83) = 1.3 : tabplan3(7, 83) = 35.425

        tabplan1(7, 84) = 139
        tabplan2(7, 84) = 5.386 : tabplan3(7, 84) = 32.195

        tabplan1(7, 85) = 139
        ' 909.819 appears only here. The amplitude 139 equals the one just above it, a tie that
        ' stays inside the group.
        tabplan2(7, 85) = 4.26 : tabplan3(7, 85) = 909.819

        tabplan1(7, 86) = 124
        tabplan2(7, 86) = 1.374 : tabplan3(7, 86) = 7.114

        tabplan1(7, 87) = 110
        tabplan2(7, 87) = 2.027 : tabplan3(7, 87) = 554.07

        tabplan1(7, 88) = 109
        tabplan2(7, 88) = 5.706 : tabplan3(7, 88) = 77.963

        tabplan1(7, 89) = 104
        tabplan2(7, 89) = 5.028 : tabplan3(7, 89) = 0.751

        ' 104 equals the amplitude above it. Ties can occur at any depth of a group, not just near
        ' its start.
        tabplan1(7, 90) = 104
        tabplan2(7, 90) = 1.458 : tabplan3(7, 90) = 24.379

        tabplan1(7, 91) = 103
        ' Amplitude 103 closes the first group, which holds 91 entries, more than any other group.
        tabplan2(7, 91) = 0.681 : tabplan3(7, 91) = 14.978
        ' The second group starts here. 75025431220 / 10 uses floating-point division and stores
        ' 7502543122. Zero phase and frequency make it a constant lead term again.
        tabplan1(7, 92) = 75025431220 / 10
        ' Through the line above, entry 92 holds the largest amplitude written anywhere in this
        ' method, 7502543122, about 13.7 times entry 1's 548129294. The literal 75025431220
        ' exceeds Integer's maximum of 2147483647, so Visual Basic types it as Long before the
        ' division.
        tabplan2(7, 92) = 0
        tabplan3(7, 92) = 0
        ' Colons only put three assignments on one line. Their order does not matter, since each
        ' writes a different array.
        tabplan1(7, 93) = 154458 : tabplan2(7, 93) = 5.242017 : tabplan3(7, 93) = 74.781599
        ' 1.48447 keeps five of the seven decimals of entry 3's 1.4844727.
        tabplan1(7, 94) = 24456 : tabplan2(7, 94) = 1.71256 : tabplan3(7, 94) = 1.48447
        ' 11.0457 matches entry 9 digit for digit, and it recurs the same way at 281, 334 and 367.
        tabplan1(7, 95) = 9258 : tabplan2(7, 95) = 0.4284 : tabplan3(7, 95) = 11.0457
        tabplan1(7, 96) = 8266 : tabplan2(7, 96) = 1.5022 : tabplan3(7, 96) = 63.7359
        tabplan1(7, 97) = 7842 : tabplan2(7, 97) = 1.3198 : tabplan3(7, 97) = 149.5632
        tabplan1(7, 98) = 3899 : tabplan2(7, 98) = 0.4648 : tabplan3(7, 98) = 3.93215
        tabplan1(7, 99) = 2284 : tabplan2(7, 99) = 4.1737 : tabplan3(7, 99) = 76.2661
        tabplan1(7, 100) = 1927 : tabplan2(7, 100) = 0.5301 : tabplan3(7, 100) = 2.96895
        tabplan1(7, 101) = 1233 : tabplan2(7, 101) = 1.5863 : tabplan3(7, 101) = 70.84945
        ' 3.181 is entry 39's 3.1814 cut to three decimals.
        tabplan1(7, 102) = 791 : tabplan2(7, 102) = 5.436 : tabplan3(7, 102) = 3.181
        tabplan1(7, 103) = 767 : tabplan2(7, 103) = 1.996 : tabplan3(7, 103) = 73.297
        tabplan1(7, 104) = 482 : tabplan2(7, 104) = 2.984 : tabplan3(7, 104) = 85.827
        tabplan1(7, 105) = 450 : tabplan2(7, 105) = 4.138 : tabplan3(7, 105) = 138.517
        tabplan1(7, 106) = 446 : tabplan2(7, 106) = 3.723 : tabplan3(7, 106) = 224.345
        tabplan1(7, 107) = 427 : tabplan2(7, 107) = 4.731 : tabplan3(7, 107) = 71.813
        tabplan1(7, 108) = 354 : tabplan2(7, 108) = 2.583 : tabplan3(7, 108) = 148.079
        tabplan1(7, 109) = 348 : tabplan2(7, 109) = 2.454 : tabplan3(7, 109) = 9.561
        tabplan1(7, 110) = 317 : tabplan2(7, 110) = 5.579 : tabplan3(7, 110) = 52.69
        tabplan1(7, 111) = 206 : tabplan2(7, 111) = 2.363 : tabplan3(7, 111) = 2.448
        tabplan1(7, 112) = 189 : tabplan2(7, 112) = 4.202 : tabplan3(7, 112) = 56.622
        tabplan1(7, 113) = 184 : tabplan2(7, 113) = 0.284 : tabplan3(7, 113) = 151.048
        tabplan1(7, 114) = 180 : tabplan2(7, 114) = 5.684 : tabplan3(7, 114) = 12.53
        tabplan1(7, 115) = 171 : tabplan2(7, 115) = 3.001 : tabplan3(7, 115) = 78.714
        ' 0.963 is carried over from entry 49 unchanged. It is one of several frequencies below 1.
        tabplan1(7, 116) = 158 : tabplan2(7, 116) = 2.909 : tabplan3(7, 116) = 0.963
        tabplan1(7, 117) = 155 : tabplan2(7, 117) = 5.591 : tabplan3(7, 117) = 4.453
        tabplan1(7, 118) = 154 : tabplan2(7, 118) = 4.652 : tabplan3(7, 118) = 35.164
        tabplan1(7, 119) = 152 : tabplan2(7, 119) = 2.942 : tabplan3(7, 119) = 77.751
        tabplan1(7, 120) = 143 : tabplan2(7, 120) = 2.59 : tabplan3(7, 120) = 62.251
        tabplan1(7, 121) = 121 : tabplan2(7, 121) = 4.148 : tabplan3(7, 121) = 127.472
        tabplan1(7, 122) = 116 : tabplan2(7, 122) = 3.732 : tabplan3(7, 122) = 65.22
        tabplan1(7, 123) = 102 : tabplan2(7, 123) = 4.188 : tabplan3(7, 123) = 145.631
        ' 0.112 rounds entry 28's 0.1119. The amplitude 102 ties with entry 123 just above it.
        tabplan1(7, 124) = 102 : tabplan2(7, 124) = 6.034 : tabplan3(7, 124) = 0.112
        tabplan1(7, 125) = 88 : tabplan2(7, 125) = 3.99 : tabplan3(7, 125) = 18.16
        tabplan1(7, 126) = 88 : tabplan2(7, 126) = 6.16 : tabplan3(7, 126) = 202.25
        tabplan1(7, 127) = 81 : tabplan2(7, 127) = 2.64 : tabplan3(7, 127) = 22.09
        tabplan1(7, 128) = 72 : tabplan2(7, 128) = 6.05 : tabplan3(7, 128) = 70.33
        tabplan1(7, 129) = 69 : tabplan2(7, 129) = 4.05 : tabplan3(7, 129) = 77.96
        tabplan1(7, 130) = 59 : tabplan2(7, 130) = 3.7 : tabplan3(7, 130) = 67.67
        ' 351.82 rounds entry 55's 351.817. The value returns as 351.8166 at 309 and as 351.817 at
        ' 354.
        tabplan1(7, 131) = 47 : tabplan2(7, 131) = 3.54 : tabplan3(7, 131) = 351.82
        tabplan1(7, 132) = 44 : tabplan2(7, 132) = 5.91 : tabplan3(7, 132) = 7.11
        tabplan1(7, 133) = 43 : tabplan2(7, 133) = 5.72 : tabplan3(7, 133) = 5.42
        tabplan1(7, 134) = 39 : tabplan2(7, 134) = 4.92 : tabplan3(7, 134) = 222.86
        tabplan1(7, 135) = 36 : tabplan2(7, 135) = 5.9 : tabplan3(7, 135) = 33.68
        tabplan1(7, 136) = 36 : tabplan2(7, 136) = 3.29 : tabplan3(7, 136) = 8.08
        tabplan1(7, 137) = 36 : tabplan2(7, 137) = 3.33 : tabplan3(7, 137) = 71.6
        tabplan1(7, 138) = 35 : tabplan2(7, 138) = 5.08 : tabplan3(7, 138) = 38.13
        ' 984.6, the largest frequency in the method, carries an amplitude of only 31 here.
        tabplan1(7, 139) = 31 : tabplan2(7, 139) = 5.62 : tabplan3(7, 139) = 984.6
        tabplan1(7, 140) = 31 : tabplan2(7, 140) = 5.5 : tabplan3(7, 140) = 59.8
        tabplan1(7, 141) = 31 : tabplan2(7, 141) = 5.46 : tabplan3(7, 141) = 160.61
        ' 447.8 does not occur in the first group. It first appears here and recurs at 180 and, as
        ' 447.796, at 360.
        tabplan1(7, 142) = 30 : tabplan2(7, 142) = 1.66 : tabplan3(7, 142) = 447.8
        ' 462.02 likewise first appears in this group. It recurs at 183 and, as 462.023, at 361.
        tabplan1(7, 143) = 29 : tabplan2(7, 143) = 1.15 : tabplan3(7, 143) = 462.02
        tabplan1(7, 144) = 29 : tabplan2(7, 144) = 4.52 : tabplan3(7, 144) = 84.34
        ' 131.4 is also absent from the first group. It recurs at 377 as 131.404, at 391 as 131.4,
        ' and at 326 and 352 as 131.4039.
        tabplan1(7, 145) = 27 : tabplan2(7, 145) = 5.54 : tabplan3(7, 145) = 131.4
        tabplan1(7, 146) = 27 : tabplan2(7, 146) = 6.15 : tabplan3(7, 146) = 299.13
        tabplan1(7, 147) = 26 : tabplan2(7, 147) = 4.99 : tabplan3(7, 147) = 137.03
        ' Amplitude 25 closes this group, which holds the 57 entries from 92 to 148.
        tabplan1(7, 148) = 25 : tabplan2(7, 148) = 5.74 : tabplan3(7, 148) = 380.13

        ' The third group starts here, with 5303300 / 100 = 53033 and zero phase and frequency.
        tabplan1(7, 149) = 5303300 / 100
        tabplan2(7, 149) = 0
        tabplan3(7, 149) = 0
        tabplan1(7, 150) = 2358 : tabplan2(7, 150) = 2.2601 : tabplan3(7, 150) = 74.7816
        ' After the 74.7816 of entry 150, every frequency in this group has at most three
        ' decimals, and from entry 158 on at most two.
        tabplan1(7, 151) = 769 : tabplan2(7, 151) = 4.526 : tabplan3(7, 151) = 11.046
        tabplan1(7, 152) = 552 : tabplan2(7, 152) = 3.258 : tabplan3(7, 152) = 63.736
        tabplan1(7, 153) = 542 : tabplan2(7, 153) = 2.276 : tabplan3(7, 153) = 3.932
        tabplan1(7, 154) = 529 : tabplan2(7, 154) = 4.923 : tabplan3(7, 154) = 1.484
        tabplan1(7, 155) = 258 : tabplan2(7, 155) = 3.691 : tabplan3(7, 155) = 3.181
        tabplan1(7, 156) = 239 : tabplan2(7, 156) = 5.858 : tabplan3(7, 156) = 149.563
        tabplan1(7, 157) = 182 : tabplan2(7, 157) = 6.218 : tabplan3(7, 157) = 70.849
        tabplan1(7, 158) = 54 : tabplan2(7, 158) = 1.44 : tabplan3(7, 158) = 76.27
        tabplan1(7, 159) = 49 : tabplan2(7, 159) = 6.03 : tabplan3(7, 159) = 56.62
        tabplan1(7, 160) = 45 : tabplan2(7, 160) = 3.91 : tabplan3(7, 160) = 2.45
        tabplan1(7, 161) = 45 : tabplan2(7, 161) = 0.81 : tabplan3(7, 161) = 85.83
        tabplan1(7, 162) = 38 : tabplan2(7, 162) = 1.78 : tabplan3(7, 162) = 52.69
        tabplan1(7, 163) = 37 : tabplan2(7, 163) = 4.46 : tabplan3(7, 163) = 2.97
        tabplan1(7, 164) = 33 : tabplan2(7, 164) = 0.86 : tabplan3(7, 164) = 9.56
        tabplan1(7, 165) = 29 : tabplan2(7, 165) = 5.1 : tabplan3(7, 165) = 73.3
        tabplan1(7, 166) = 24 : tabplan2(7, 166) = 2.11 : tabplan3(7, 166) = 18.16
        tabplan1(7, 167) = 22 : tabplan2(7, 167) = 5.99 : tabplan3(7, 167) = 138.52
        tabplan1(7, 168) = 22 : tabplan2(7, 168) = 4.82 : tabplan3(7, 168) = 78.71
        tabplan1(7, 169) = 21 : tabplan2(7, 169) = 2.4 : tabplan3(7, 169) = 77.96
        tabplan1(7, 170) = 21 : tabplan2(7, 170) = 2.17 : tabplan3(7, 170) = 224.34
        tabplan1(7, 171) = 17 : tabplan2(7, 171) = 2.54 : tabplan3(7, 171) = 145.63
        tabplan1(7, 172) = 17 : tabplan2(7, 172) = 3.47 : tabplan3(7, 172) = 12.53
        ' Phase 0.02 is small but nonzero, so this entry does not count among the zero-phase ones.
        tabplan1(7, 173) = 12 : tabplan2(7, 173) = 0.02 : tabplan3(7, 173) = 22.09
        tabplan1(7, 174) = 11 : tabplan2(7, 174) = 0.08 : tabplan3(7, 174) = 127.47
        tabplan1(7, 175) = 10 : tabplan2(7, 175) = 5.16 : tabplan3(7, 175) = 71.6
        tabplan1(7, 176) = 10 : tabplan2(7, 176) = 4.46 : tabplan3(7, 176) = 62.25
        tabplan1(7, 177) = 9 : tabplan2(7, 177) = 4.26 : tabplan3(7, 177) = 7.11
        tabplan1(7, 178) = 8 : tabplan2(7, 178) = 5.5 : tabplan3(7, 178) = 67.67
        tabplan1(7, 179) = 7 : tabplan2(7, 179) = 1.25 : tabplan3(7, 179) = 5.42
        tabplan1(7, 180) = 6 : tabplan2(7, 180) = 3.36 : tabplan3(7, 180) = 447.8
        tabplan1(7, 181) = 6 : tabplan2(7, 181) = 5.45 : tabplan3(7, 181) = 65.22
        tabplan1(7, 182) = 6 : tabplan2(7, 182) = 4.52 : tabplan3(7, 182) = 151.05
        ' Entry 183 closes the group begun at 149, which is 35 entries long. The 121 at 184 is the
        ' rise that ends it.
        tabplan1(7, 183) = 6 : tabplan2(7, 183) = 5.73 : tabplan3(7, 183) = 462.02
        ' A new group starts here, shown by the amplitude rising from 6 to 121. Unlike the groups
        ' above, its lead entry has a nonzero frequency. The group's zero-phase, zero-frequency
        ' entry is further down, at 187.
        tabplan1(7, 184) = 121 : tabplan2(7, 184) = 0.024 : tabplan3(7, 184) = 74.782
        tabplan1(7, 185) = 68 : tabplan2(7, 185) = 4.12 : tabplan3(7, 185) = 3.93
        tabplan1(7, 186) = 53 : tabplan2(7, 186) = 2.39 : tabplan3(7, 186) = 11.05
        ' Zero phase and zero frequency in the middle of a group. A constant entry need not come
        ' first, so code reading a group cannot assume its first entry is the constant one.
        tabplan1(7, 187) = 46 : tabplan2(7, 187) = 0 : tabplan3(7, 187) = 0
        tabplan1(7, 188) = 45 : tabplan2(7, 188) = 2.04 : tabplan3(7, 188) = 3.18
        tabplan1(7, 189) = 44 : tabplan2(7, 189) = 2.96 : tabplan3(7, 189) = 1.48
        tabplan1(7, 190) = 25 : tabplan2(7, 190) = 4.89 : tabplan3(7, 190) = 63.74
        tabplan1(7, 191) = 21 : tabplan2(7, 191) = 4.55 : tabplan3(7, 191) = 70.85
        tabplan1(7, 192) = 20 : tabplan2(7, 192) = 2.31 : tabplan3(7, 192) = 149.56
        tabplan1(7, 193) = 9 : tabplan2(7, 193) = 1.58 : tabplan3(7, 193) = 56.62
        ' Entries 194 to 196 share amplitude 4, 197 to 199 share 3, and 200 and 201 share 2. Runs
        ' of ties like these fit the rule that amplitudes within a group never increase.
        tabplan1(7, 194) = 4 : tabplan2(7, 194) = 0.23 : tabplan3(7, 194) = 18.16
        tabplan1(7, 195) = 4 : tabplan2(7, 195) = 5.39 : tabplan3(7, 195) = 76.27
        tabplan1(7, 196) = 4 : tabplan2(7, 196) = 0.95 : tabplan3(7, 196) = 77.96
        tabplan1(7, 197) = 3 : tabplan2(7, 197) = 4.98 : tabplan3(7, 197) = 85.83
        tabplan1(7, 198) = 3 : tabplan2(7, 198) = 4.13 : tabplan3(7, 198) = 52.69
        tabplan1(7, 199) = 3 : tabplan2(7, 199) = 0.37 : tabplan3(7, 199) = 78.71
        tabplan1(7, 200) = 2 : tabplan2(7, 200) = 0.86 : tabplan3(7, 200) = 145.63
        ' Entry 201 closes the group of 18 entries begun at 184.
        tabplan1(7, 201) = 2 : tabplan2(7, 201) = 5.66 : tabplan3(7, 201) = 9.56
        ' A group of four entries, 202 to 205. Its lead entry has frequency 0 but phase 3.142,
        ' close to π, so it is constant without being phase-free.
        tabplan1(7, 202) = 114 : tabplan2(7, 202) = 3.142 : tabplan3(7, 202) = 0
        ' The other three entries of this group all have nonzero frequencies, so 202 is its only
        ' constant entry.
        tabplan1(7, 203) = 6 : tabplan2(7, 203) = 4.58 : tabplan3(7, 203) = 74.78
        tabplan1(7, 204) = 3 : tabplan2(7, 204) = 0.35 : tabplan3(7, 204) = 11.05
        ' Amplitude 1 is the smallest amplitude stored anywhere in the method.
        tabplan1(7, 205) = 1 : tabplan2(7, 205) = 3.42 : tabplan3(7, 205) = 56.62
        ' A group runs from 206 to 233, starting at amplitude 1346278. Its zero-frequency entry is
        ' 208, with phase 3.14159.
        tabplan1(7, 206) = 1346278
        tabplan2(7, 206) = 2.6187781 : tabplan3(7, 206) = 74.7815986
        tabplan1(7, 207) = 62341 : tabplan2(7, 207) = 5.08111 : tabplan3(7, 207) = 149.5632
        ' Frequency 0 with phase 3.14159. Entries 332 and 266 repeat this pattern in their own
        ' groups.
        tabplan1(7, 208) = 61601 : tabplan2(7, 208) = 3.14159 : tabplan3(7, 208) = 0
        tabplan1(7, 209) = 9964 : tabplan2(7, 209) = 1.616 : tabplan3(7, 209) = 76.2661
        tabplan1(7, 210) = 9926 : tabplan2(7, 210) = 0.5763 : tabplan3(7, 210) = 73.2971
        tabplan1(7, 211) = 3259 : tabplan2(7, 211) = 1.2612 : tabplan3(7, 211) = 224.3448
        tabplan1(7, 212) = 2972 : tabplan2(7, 212) = 2.2437 : tabplan3(7, 212) = 1.4845
        tabplan1(7, 213) = 2010 : tabplan2(7, 213) = 6.0555 : tabplan3(7, 213) = 148.0787
        tabplan1(7, 214) = 1522 : tabplan2(7, 214) = 0.2796 : tabplan3(7, 214) = 63.7359
        tabplan1(7, 215) = 924 : tabplan2(7, 215) = 4.038 : tabplan3(7, 215) = 151.048
        tabplan1(7, 216) = 761 : tabplan2(7, 216) = 6.14 : tabplan3(7, 216) = 71.813
        tabplan1(7, 217) = 522 : tabplan2(7, 217) = 3.321 : tabplan3(7, 217) = 138.517
        tabplan1(7, 218) = 463 : tabplan2(7, 218) = 0.743 : tabplan3(7, 218) = 85.827
        tabplan1(7, 219) = 437 : tabplan2(7, 219) = 3.381 : tabplan3(7, 219) = 529.691
        tabplan1(7, 220) = 435 : tabplan2(7, 220) = 0.341 : tabplan3(7, 220) = 77.751
        tabplan1(7, 221) = 431 : tabplan2(7, 221) = 3.554 : tabplan3(7, 221) = 213.299
        tabplan1(7, 222) = 420 : tabplan2(7, 222) = 5.213 : tabplan3(7, 222) = 11.046
        tabplan1(7, 223) = 245 : tabplan2(7, 223) = 0.788 : tabplan3(7, 223) = 2.969
        tabplan1(7, 224) = 233 : tabplan2(7, 224) = 2.257 : tabplan3(7, 224) = 222.86
        tabplan1(7, 225) = 216 : tabplan2(7, 225) = 1.591 : tabplan3(7, 225) = 38.133
        tabplan1(7, 226) = 180 : tabplan2(7, 226) = 3.725 : tabplan3(7, 226) = 299.126
        tabplan1(7, 227) = 175 : tabplan2(7, 227) = 1.236 : tabplan3(7, 227) = 146.594
        tabplan1(7, 228) = 174 : tabplan2(7, 228) = 1.937 : tabplan3(7, 228) = 380.128
        tabplan1(7, 229) = 160 : tabplan2(7, 229) = 5.336 : tabplan3(7, 229) = 111.43
        tabplan1(7, 230) = 144 : tabplan2(7, 230) = 5.962 : tabplan3(7, 230) = 35.164
        tabplan1(7, 231) = 116 : tabplan2(7, 231) = 5.739 : tabplan3(7, 231) = 70.849
        tabplan1(7, 232) = 106 : tabplan2(7, 232) = 0.941 : tabplan3(7, 232) = 70.328
        tabplan1(7, 233) = 102
        ' Amplitude 102 at entry 233 closes this group of 28 entries. The rise to 206366 at 234
        ' follows it.
        tabplan2(7, 233) = 2.619 : tabplan3(7, 233) = 78.714
        ' A group runs from 234 to 253. Its zero-phase, zero-frequency entry is 237.
        tabplan1(7, 234) = 206366
        tabplan2(7, 234) = 4.123943 : tabplan3(7, 234) = 74.781599
        tabplan1(7, 235) = 8563 : tabplan2(7, 235) = 0.3382 : tabplan3(7, 235) = 149.5632
        tabplan1(7, 236) = 1726 : tabplan2(7, 236) = 2.1219 : tabplan3(7, 236) = 73.2971
        tabplan1(7, 237) = 1374 : tabplan2(7, 237) = 0 : tabplan3(7, 237) = 0
        tabplan1(7, 238) = 1369 : tabplan2(7, 238) = 3.0686 : tabplan3(7, 238) = 76.2661
        tabplan1(7, 239) = 451 : tabplan2(7, 239) = 3.777 : tabplan3(7, 239) = 1.484
        tabplan1(7, 240) = 400 : tabplan2(7, 240) = 2.848 : tabplan3(7, 240) = 224.345
        tabplan1(7, 241) = 307 : tabplan2(7, 241) = 1.255 : tabplan3(7, 241) = 148.079
        tabplan1(7, 242) = 154 : tabplan2(7, 242) = 3.786 : tabplan3(7, 242) = 63.736
        tabplan1(7, 243) = 112 : tabplan2(7, 243) = 5.573 : tabplan3(7, 243) = 151.048
        tabplan1(7, 244) = 111 : tabplan2(7, 244) = 5.329 : tabplan3(7, 244) = 138.517
        tabplan1(7, 245) = 83 : tabplan2(7, 245) = 3.59 : tabplan3(7, 245) = 71.81
        tabplan1(7, 246) = 56 : tabplan2(7, 246) = 3.4 : tabplan3(7, 246) = 85.83
        tabplan1(7, 247) = 54 : tabplan2(7, 247) = 1.7 : tabplan3(7, 247) = 77.75
        tabplan1(7, 248) = 42 : tabplan2(7, 248) = 1.21 : tabplan3(7, 248) = 11.05
        tabplan1(7, 249) = 41 : tabplan2(7, 249) = 4.45 : tabplan3(7, 249) = 78.71
        tabplan1(7, 250) = 32 : tabplan2(7, 250) = 3.77 : tabplan3(7, 250) = 222.86
        tabplan1(7, 251) = 30 : tabplan2(7, 251) = 2.56 : tabplan3(7, 251) = 2.97
        tabplan1(7, 252) = 27 : tabplan2(7, 252) = 5.34 : tabplan3(7, 252) = 213.3
        ' Entry 253 ends this group of 20 entries.
        tabplan1(7, 253) = 26 : tabplan2(7, 253) = 0.42 : tabplan3(7, 253) = 380.13
        ' A group runs from 254 to 264. Its zero-phase, zero-frequency entry is 255.
        tabplan1(7, 254) = 9212 : tabplan2(7, 254) = 5.8004 : tabplan3(7, 254) = 74.7816
        tabplan1(7, 255) = 557 : tabplan2(7, 255) = 0 : tabplan3(7, 255) = 0
        tabplan1(7, 256) = 286 : tabplan2(7, 256) = 2.177 : tabplan3(7, 256) = 149.563
        tabplan1(7, 257) = 95 : tabplan2(7, 257) = 3.84 : tabplan3(7, 257) = 73.3
        tabplan1(7, 258) = 45 : tabplan2(7, 258) = 4.88 : tabplan3(7, 258) = 76.27
        tabplan1(7, 259) = 20 : tabplan2(7, 259) = 5.46 : tabplan3(7, 259) = 1.48
        tabplan1(7, 260) = 15 : tabplan2(7, 260) = 0.88 : tabplan3(7, 260) = 138.52
        tabplan1(7, 261) = 14 : tabplan2(7, 261) = 2.85 : tabplan3(7, 261) = 148.08
        tabplan1(7, 262) = 14 : tabplan2(7, 262) = 5.07 : tabplan3(7, 262) = 63.74
        tabplan1(7, 263) = 10 : tabplan2(7, 263) = 5 : tabplan3(7, 263) = 224.34
        ' Phase 6.27 is the largest phase in the method, about 0.013 short of 2π ≈ 6.2832. Entry
        ' 264 also closes its group of 11 entries.
        tabplan1(7, 264) = 8 : tabplan2(7, 264) = 6.27 : tabplan3(7, 264) = 78.71
        ' A group runs from 265 to 268. Entry 269 then stands alone: its amplitude 6 exceeds the 3
        ' just before it, so it cannot continue that falling sequence.
        tabplan1(7, 265) = 268 : tabplan2(7, 265) = 1.251 : tabplan3(7, 265) = 74.782
        ' Frequency 0 with phase 3.14, the shortest of the phases near π in this table.
        tabplan1(7, 266) = 11 : tabplan2(7, 266) = 3.14 : tabplan3(7, 266) = 0
        tabplan1(7, 267) = 6 : tabplan2(7, 267) = 4.01 : tabplan3(7, 267) = 149.56
        tabplan1(7, 268) = 3 : tabplan2(7, 268) = 5.78 : tabplan3(7, 268) = 73.3
        ' Entry 269 has frequency 74.78 and no zero-frequency partner, so a group need not contain
        ' a constant entry at all. The same holds for 382 to 391 and for 392 to 393.
        tabplan1(7, 269) = 6 : tabplan2(7, 269) = 2.85 : tabplan3(7, 269) = 74.78


        ' The group from 270 to 328 opens with the largest amplitude in the table, 1921264848,
        ' with zero phase and frequency. Its frequencies repeat many from the first group, to more
        ' digits.
        tabplan1(7, 270) = 1921264848
        ' 1921264848 is below Integer's maximum of 2147483647, so unlike 75025431220 at entry 92,
        ' this literal is an Integer. It is the largest amplitude after entry 92's 7502543122.
        tabplan2(7, 270) = 0
        tabplan3(7, 270) = 0
        tabplan1(7, 271) = 88784984
        ' 74.78159857 has eight decimals, more than any other copy of this frequency in the
        ' method.
        tabplan2(7, 271) = 5.60377527 : tabplan3(7, 271) = 74.78159857
        ' 3.440836 * 10 ^ 6 = 3440836.
        tabplan1(7, 272) = 3.440836 * 10 ^ 6
        ' 73.2971259 extends entry 4's 73.297126 by one more decimal.
        tabplan2(7, 272) = 0.328361 : tabplan3(7, 272) = 73.2971259
        ' 2.055653 * 10 ^ 6 = 2055653.
        tabplan1(7, 273) = 2.055653 * 10 ^ 6
        ' Twice 74.78159857 is 149.56319714, which rounds to the 149.5631971 stored here. It is
        ' the same doubling seen between entries 2 and 5.
        tabplan2(7, 273) = 1.7829517 : tabplan3(7, 273) = 149.5631971
        tabplan1(7, 274) = 649322
        tabplan2(7, 274) = 4.522473 : tabplan3(7, 274) = 76.266071
        tabplan1(7, 275) = 602248
        tabplan2(7, 275) = 3.860038 : tabplan3(7, 275) = 63.735898
        tabplan1(7, 276) = 496404
        tabplan2(7, 276) = 1.401399 : tabplan3(7, 276) = 454.909367
        tabplan1(7, 277) = 338526
        tabplan2(7, 277) = 1.580027 : tabplan3(7, 277) = 138.517497
        tabplan1(7, 278) = 243508
        tabplan2(7, 278) = 1.570866 : tabplan3(7, 278) = 71.812653
        tabplan1(7, 279) = 190522
        tabplan2(7, 279) = 1.998094 : tabplan3(7, 279) = 1.484473
        tabplan1(7, 280) = 161858
        tabplan2(7, 280) = 2.791379 : tabplan3(7, 280) = 148.078724
        tabplan1(7, 281) = 143706
        tabplan2(7, 281) = 1.383686 : tabplan3(7, 281) = 11.0457
        tabplan1(7, 282) = 93192
        tabplan2(7, 282) = 0.17437 : tabplan3(7, 282) = 36.64856
        tabplan1(7, 283) = 89806
        tabplan2(7, 283) = 3.66105 : tabplan3(7, 283) = 109.94569
        tabplan1(7, 284) = 71424
        tabplan2(7, 284) = 4.24509 : tabplan3(7, 284) = 224.3448
        tabplan1(7, 285) = 46677
        tabplan2(7, 285) = 1.39977 : tabplan3(7, 285) = 35.16409
        ' 3902600 / 100 = 39026. The / operator yields a Double even though both operands are
        ' whole numbers.
        tabplan1(7, 286) = 3902600 / 100
        ' 277.03499 extends entry 29's 277.035 by two decimals.
        tabplan2(7, 286) = 3.36235 : tabplan3(7, 286) = 277.03499
        ' 39010 is only 16 below the 39026 from the division above. If that expression were
        ' changed to give less than 39010, any code that follows the amplitude rule would take
        ' entry 287 for a group boundary.
        tabplan1(7, 287) = 39010 : tabplan2(7, 287) = 1.66971 : tabplan3(7, 287) = 70.84945
        tabplan1(7, 288) = 36755 : tabplan2(7, 288) = 3.88649 : tabplan3(7, 288) = 146.59425
        tabplan1(7, 289) = 30349 : tabplan2(7, 289) = 0.701 : tabplan3(7, 289) = 151.04767
        tabplan1(7, 290) = 29156 : tabplan2(7, 290) = 3.18056 : tabplan3(7, 290) = 77.75054
        tabplan1(7, 291) = 25786 : tabplan2(7, 291) = 3.78538 : tabplan3(7, 291) = 85.8273
        tabplan1(7, 292) = 25620 : tabplan2(7, 292) = 5.25656 : tabplan3(7, 292) = 380.12777
        tabplan1(7, 293) = 22637 : tabplan2(7, 293) = 0.72519 : tabplan3(7, 293) = 529.69097
        tabplan1(7, 294) = 20473 : tabplan2(7, 294) = 2.7964 : tabplan3(7, 294) = 70.32818
        ' 20472 is one below the 20473 above it, the closest pair of unequal neighbours in this
        ' group.
        tabplan1(7, 295) = 20472 : tabplan2(7, 295) = 1.55589 : tabplan3(7, 295) = 202.2534
        tabplan1(7, 296) = 17901 : tabplan2(7, 296) = 0.55455 : tabplan3(7, 296) = 2.96895
        tabplan1(7, 297) = 15503 : tabplan2(7, 297) = 5.35405 : tabplan3(7, 297) = 38.13304
        tabplan1(7, 298) = 14702 : tabplan2(7, 298) = 4.90434 : tabplan3(7, 298) = 108.46122
        tabplan1(7, 299) = 12897 : tabplan2(7, 299) = 2.62154 : tabplan3(7, 299) = 111.43016
        tabplan1(7, 300) = 12328 : tabplan2(7, 300) = 5.96039 : tabplan3(7, 300) = 127.4718
        tabplan1(7, 301) = 11959 : tabplan2(7, 301) = 1.75044 : tabplan3(7, 301) = 984.60033
        tabplan1(7, 302) = 11853 : tabplan2(7, 302) = 0.99343 : tabplan3(7, 302) = 52.6902
        tabplan1(7, 303) = 11696 : tabplan2(7, 303) = 3.29826 : tabplan3(7, 303) = 3.93215
        tabplan1(7, 304) = 11495 : tabplan2(7, 304) = 0.43774 : tabplan3(7, 304) = 65.22037
        tabplan1(7, 305) = 10793 : tabplan2(7, 305) = 1.42105 : tabplan3(7, 305) = 213.2991
        tabplan1(7, 306) = 9111 : tabplan2(7, 306) = 4.9964 : tabplan3(7, 306) = 62.2514
        tabplan1(7, 307) = 8421 : tabplan2(7, 307) = 5.2535 : tabplan3(7, 307) = 222.8603
        tabplan1(7, 308) = 8402 : tabplan2(7, 308) = 5.0388 : tabplan3(7, 308) = 415.5525
        tabplan1(7, 309) = 7449 : tabplan2(7, 309) = 0.7949 : tabplan3(7, 309) = 351.8166
        tabplan1(7, 310) = 7329 : tabplan2(7, 310) = 3.9728 : tabplan3(7, 310) = 183.2428
        tabplan1(7, 311) = 6046 : tabplan2(7, 311) = 5.6796 : tabplan3(7, 311) = 78.7138
        tabplan1(7, 312) = 5524 : tabplan2(7, 312) = 3.115 : tabplan3(7, 312) = 9.5612
        tabplan1(7, 313) = 5445 : tabplan2(7, 313) = 5.1058 : tabplan3(7, 313) = 145.1098
        tabplan1(7, 314) = 5238 : tabplan2(7, 314) = 2.6296 : tabplan3(7, 314) = 33.6796
        tabplan1(7, 315) = 4079 : tabplan2(7, 315) = 3.2206 : tabplan3(7, 315) = 340.7709
        tabplan1(7, 316) = 3919 : tabplan2(7, 316) = 4.2502 : tabplan3(7, 316) = 39.6175
        tabplan1(7, 317) = 3802 : tabplan2(7, 317) = 6.1099 : tabplan3(7, 317) = 184.7273
        tabplan1(7, 318) = 3781 : tabplan2(7, 318) = 3.4584 : tabplan3(7, 318) = 456.3938
        tabplan1(7, 319) = 3687 : tabplan2(7, 319) = 2.4872 : tabplan3(7, 319) = 453.4249
        tabplan1(7, 320) = 3102 : tabplan2(7, 320) = 4.1403 : tabplan3(7, 320) = 219.8914
        tabplan1(7, 321) = 2963 : tabplan2(7, 321) = 0.8298 : tabplan3(7, 321) = 56.6224
        tabplan1(7, 322) = 2942 : tabplan2(7, 322) = 0.4239 : tabplan3(7, 322) = 299.1264
        tabplan1(7, 323) = 2940 : tabplan2(7, 323) = 2.1464 : tabplan3(7, 323) = 137.033
        ' 140.002 appears nowhere else in the method.
        tabplan1(7, 324) = 2938 : tabplan2(7, 324) = 3.6766 : tabplan3(7, 324) = 140.002
        tabplan1(7, 325) = 2865 : tabplan2(7, 325) = 0.31 : tabplan3(7, 325) = 12.5302
        tabplan1(7, 326) = 2538 : tabplan2(7, 326) = 4.8546 : tabplan3(7, 326) = 131.4039
        tabplan1(7, 327) = 2364 : tabplan2(7, 327) = 0.4425 : tabplan3(7, 327) = 554.07
        ' 305.3462 is also unique to this entry, which closes the group of 59 entries begun at
        ' 270.
        tabplan1(7, 328) = 2183 : tabplan2(7, 328) = 2.9404 : tabplan3(7, 328) = 305.3462

        ' A group runs from 329 to 363. Its zero-frequency entry is 332, with phase 3.14159.
        tabplan1(7, 329) = 1479896
        ' 1479896 opens this group with the full seven-decimal 74.7815986, as at entries 2 and
        ' 206.
        tabplan2(7, 329) = 3.6720571 : tabplan3(7, 329) = 74.7815986
        tabplan1(7, 330) = 71212 : tabplan2(7, 330) = 6.22601 : tabplan3(7, 330) = 63.7359
        tabplan1(7, 331) = 68627 : tabplan2(7, 331) = 6.13411 : tabplan3(7, 331) = 149.5632
        tabplan1(7, 332) = 24060 : tabplan2(7, 332) = 3.14159 : tabplan3(7, 332) = 0
        tabplan1(7, 333) = 21468 : tabplan2(7, 333) = 2.60177 : tabplan3(7, 333) = 76.26607
        tabplan1(7, 334) = 20857 : tabplan2(7, 334) = 5.24625 : tabplan3(7, 334) = 11.0457
        ' Phase 0.01848 is the smallest nonzero phase in the method, but it is not zero, so this
        ' entry is not phase-free.
        tabplan1(7, 335) = 11405 : tabplan2(7, 335) = 0.01848 : tabplan3(7, 335) = 70.84945
        tabplan1(7, 336) = 7497 : tabplan2(7, 336) = 0.4236 : tabplan3(7, 336) = 73.2971
        tabplan1(7, 337) = 4244 : tabplan2(7, 337) = 1.4169 : tabplan3(7, 337) = 85.8273
        tabplan1(7, 338) = 3927 : tabplan2(7, 338) = 3.1551 : tabplan3(7, 338) = 71.8127
        tabplan1(7, 339) = 3578 : tabplan2(7, 339) = 2.3116 : tabplan3(7, 339) = 224.3448
        tabplan1(7, 340) = 3506 : tabplan2(7, 340) = 2.5835 : tabplan3(7, 340) = 138.5175
        tabplan1(7, 341) = 3229 : tabplan2(7, 341) = 5.255 : tabplan3(7, 341) = 3.93215
        tabplan1(7, 342) = 3060 : tabplan2(7, 342) = 0.1532 : tabplan3(7, 342) = 1.4845
        tabplan1(7, 343) = 2564 : tabplan2(7, 343) = 0.9808 : tabplan3(7, 343) = 148.0787
        tabplan1(7, 344) = 2429 : tabplan2(7, 344) = 3.9944 : tabplan3(7, 344) = 52.6902
        tabplan1(7, 345) = 1645 : tabplan2(7, 345) = 2.6535 : tabplan3(7, 345) = 127.4718
        tabplan1(7, 346) = 1584 : tabplan2(7, 346) = 1.4305 : tabplan3(7, 346) = 78.7138
        tabplan1(7, 347) = 1508 : tabplan2(7, 347) = 5.06 : tabplan3(7, 347) = 151.0477
        tabplan1(7, 348) = 1490 : tabplan2(7, 348) = 2.6756 : tabplan3(7, 348) = 56.6224
        tabplan1(7, 349) = 1413 : tabplan2(7, 349) = 4.5746 : tabplan3(7, 349) = 202.2534
        tabplan1(7, 350) = 1403 : tabplan2(7, 350) = 1.3699 : tabplan3(7, 350) = 77.7505
        tabplan1(7, 351) = 1228 : tabplan2(7, 351) = 1.047 : tabplan3(7, 351) = 62.2514
        tabplan1(7, 352) = 1033 : tabplan2(7, 352) = 0.2646 : tabplan3(7, 352) = 131.4039
        tabplan1(7, 353) = 992 : tabplan2(7, 353) = 2.172 : tabplan3(7, 353) = 65.22
        tabplan1(7, 354) = 862 : tabplan2(7, 354) = 5.055 : tabplan3(7, 354) = 351.817
        tabplan1(7, 355) = 744 : tabplan2(7, 355) = 3.076 : tabplan3(7, 355) = 35.164
        tabplan1(7, 356) = 687 : tabplan2(7, 356) = 2.499 : tabplan3(7, 356) = 77.963
        tabplan1(7, 357) = 647 : tabplan2(7, 357) = 4.473 : tabplan3(7, 357) = 70.328
        tabplan1(7, 358) = 624 : tabplan2(7, 358) = 0.863 : tabplan3(7, 358) = 9.561
        tabplan1(7, 359) = 604 : tabplan2(7, 359) = 0.907 : tabplan3(7, 359) = 984.6
        tabplan1(7, 360) = 575 : tabplan2(7, 360) = 3.231 : tabplan3(7, 360) = 447.796
        tabplan1(7, 361) = 562 : tabplan2(7, 361) = 2.718 : tabplan3(7, 361) = 462.023
        tabplan1(7, 362) = 530 : tabplan2(7, 362) = 5.917 : tabplan3(7, 362) = 213.299
        ' Entry 363 closes this group, 35 entries counted from 329.
        tabplan1(7, 363) = 528 : tabplan2(7, 363) = 5.151 : tabplan3(7, 363) = 2.969

        ' A group runs from 364 to 381. Its zero-phase, zero-frequency entry is 369.
        tabplan1(7, 364) = 22440
        ' Most frequencies in this group keep four or five decimals up to entry 368, and three or
        ' fewer after it.
        tabplan2(7, 364) = 0.69953 : tabplan3(7, 364) = 74.7816
        tabplan1(7, 365) = 4727 : tabplan2(7, 365) = 1.699 : tabplan3(7, 365) = 63.7359
        tabplan1(7, 366) = 1682 : tabplan2(7, 366) = 4.6483 : tabplan3(7, 366) = 70.84945
        tabplan1(7, 367) = 1650 : tabplan2(7, 367) = 3.0966 : tabplan3(7, 367) = 11.0457
        tabplan1(7, 368) = 1434 : tabplan2(7, 368) = 3.5212 : tabplan3(7, 368) = 149.5632
        tabplan1(7, 369) = 770 : tabplan2(7, 369) = 0 : tabplan3(7, 369) = 0
        tabplan1(7, 370) = 500 : tabplan2(7, 370) = 6.172 : tabplan3(7, 370) = 76.266
        tabplan1(7, 371) = 461 : tabplan2(7, 371) = 0.767 : tabplan3(7, 371) = 3.932
        tabplan1(7, 372) = 390 : tabplan2(7, 372) = 4.496 : tabplan3(7, 372) = 56.622
        tabplan1(7, 373) = 390 : tabplan2(7, 373) = 5.527 : tabplan3(7, 373) = 85.827
        tabplan1(7, 374) = 292 : tabplan2(7, 374) = 0.204 : tabplan3(7, 374) = 52.69
        tabplan1(7, 375) = 287 : tabplan2(7, 375) = 3.534 : tabplan3(7, 375) = 73.297
        tabplan1(7, 376) = 273 : tabplan2(7, 376) = 3.847 : tabplan3(7, 376) = 138.517
        tabplan1(7, 377) = 220 : tabplan2(7, 377) = 1.964 : tabplan3(7, 377) = 131.404
        tabplan1(7, 378) = 216 : tabplan2(7, 378) = 0.848 : tabplan3(7, 378) = 77.963
        tabplan1(7, 379) = 205 : tabplan2(7, 379) = 3.248 : tabplan3(7, 379) = 78.714
        tabplan1(7, 380) = 149 : tabplan2(7, 380) = 4.898 : tabplan3(7, 380) = 127.472
        ' Entry 381 closes this group of 18 entries, the same length as the group from 184 to 201.
        tabplan1(7, 381) = 129 : tabplan2(7, 381) = 2.081 : tabplan3(7, 381) = 3.181
        ' A group runs from 382 to 391. Entries 392 and 393 then form the last group, since 53
        ' rises above the 32 before it.
        tabplan1(7, 382) = 1164 : tabplan2(7, 382) = 4.7345 : tabplan3(7, 382) = 74.7816
        tabplan1(7, 383) = 212 : tabplan2(7, 383) = 3.343 : tabplan3(7, 383) = 63.736
        tabplan1(7, 384) = 196 : tabplan2(7, 384) = 2.98 : tabplan3(7, 384) = 70.849
        tabplan1(7, 385) = 105 : tabplan2(7, 385) = 0.958 : tabplan3(7, 385) = 11.046
        tabplan1(7, 386) = 73 : tabplan2(7, 386) = 1 : tabplan3(7, 386) = 149.56
        tabplan1(7, 387) = 72 : tabplan2(7, 387) = 0.03 : tabplan3(7, 387) = 56.62
        tabplan1(7, 388) = 55 : tabplan2(7, 388) = 2.59 : tabplan3(7, 388) = 3.93
        tabplan1(7, 389) = 36 : tabplan2(7, 389) = 5.65 : tabplan3(7, 389) = 77.96
        tabplan1(7, 390) = 34 : tabplan2(7, 390) = 3.82 : tabplan3(7, 390) = 76.27
        tabplan1(7, 391) = 32 : tabplan2(7, 391) = 3.6 : tabplan3(7, 391) = 131.4
        ' Amplitude 53 with frequency 74.78 opens the last group. Its partner at 393 has frequency
        ' 56.62, the same pairing as entries 203 and 205 in the group from 202.
        tabplan1(7, 392) = 53 : tabplan2(7, 392) = 3.01 : tabplan3(7, 392) = 74.78
        ' 393 is the highest index written. Anything reading slot 7 beyond it, or before this
        ' method runs, gets values this method does not set.
        tabplan1(7, 393) = 10 : tabplan2(7, 393) = 1.91 : tabplan3(7, 393) = 56.62

    End Sub

End Module
