' Turns an Excel-style column label into its 1-based column number inside the partial form class.
' The work is done by one function that keeps no state. A Select Case on the whole label returns a
' fixed number for each label from A through IV. The Case Else branch computes three-letter labels
' digit by digit in base 26 and leaves 0 for anything it cannot read. Because 0 is never a valid
' column number, a result of 0 is the only sign that a label was not recognized.
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Exc = Microsoft.Office.Interop.Excel
Imports WdFlySet.DataSetTableAdapters
Imports WdFlySet

Partial Public Class Form_Excel调整行高列宽
    Inherits System.Windows.Forms.Form



#Region "列号与字符转换"
    ''' <summary>
    ''' Converts an Excel column label into its 1-based column number, and returns 0 for any other
    ''' input. A to IV come from a fixed table of cases; three-letter labels are worked out from
    ''' their letters.
    ''' </summary>
    Function 列号字母转化为数字(ByVal 列字符 As String) As Integer
        ' Each branch returns its result by assigning to the function's own name, so exactly one
        ' branch sets the value and control then falls through End Select to End Function.
        ' Matching compares the whole string and follows the project's Option Compare setting.
        ' Under the default Binary setting the comparison is exact and case-sensitive, so "a", "
        ' A" or "A " match no case and land in Case Else.
        Select Case 列字符
            ' Single letters map to their position in the alphabet, from A = 1 to Z = 26. This is
            ' the same value AscW(letter) - 64 gives in the Case Else branch, since AscW("A") is
            ' 65.
            Case "A"
                列号字母转化为数字 = 1
            Case "B"
                列号字母转化为数字 = 2
            Case "C"
                列号字母转化为数字 = 3
            Case "D"
                列号字母转化为数字 = 4
            Case "E"
                列号字母转化为数字 = 5
            Case "F"
                列号字母转化为数字 = 6
            Case "G"
                列号字母转化为数字 = 7
            Case "H"
                列号字母转化为数字 = 8
            Case "I"
                列号字母转化为数字 = 9
            Case "J"
                列号字母转化为数字 = 10
            Case "K"
                列号字母转化为数字 = 11
            Case "L"
                列号字母转化为数字 = 12
            Case "M"
                列号字母转化为数字 = 13
            Case "N"
                列号字母转化为数字 = 14
            Case "O"
                列号字母转化为数字 = 15
            Case "P"
                列号字母转化为数字 = 16
            Case "Q"
                列号字母转化为数字 = 17
            Case "R"
                列号字母转化为数字 = 18
            Case "S"
                列号字母转化为数字 = 19
            Case "T"
                列号字母转化为数字 = 20
            Case "U"
                列号字母转化为数字 = 21
            Case "V"
                列号字母转化为数字 = 22
            Case "W"
                列号字母转化为数字 = 23
            Case "X"
                列号字母转化为数字 = 24
            Case "Y"
                列号字母转化为数字 = 25
            ' Z = 26 is the largest single-letter value. Labels have no zero digit, so after Z the
            ' next label adds a second letter rather than a "0" digit.
            Case "Z"
                列号字母转化为数字 = 26
            ' Two-letter values follow first * 26 + second, with each letter counted from 1. For
            ' example, AA = 1 * 26 + 1 = 27 and AZ = 1 * 26 + 26 = 52, so each new leading letter
            ' starts 26 higher than the one before.
            Case "AA"
                列号字母转化为数字 = 27
            Case "AB"
                列号字母转化为数字 = 28
            Case "AC"
                列号字母转化为数字 = 29
            Case "AD"
                列号字母转化为数字 = 30
            Case "AE"
                列号字母转化为数字 = 31
            Case "AF"
                列号字母转化为数字 = 32
            Case "AG"
                列号字母转化为数字 = 33
            Case "AH"
                列号字母转化为数字 = 34
            Case "AI"
                列号字母转化为数字 = 35
            Case "AJ"
                列号字母转化为数字 = 36
            Case "AK"
                列号字母转化为数字 = 37
            Case "AL"
                列号字母转化为数字 = 38
            Case "AM"
                列号字母转化为数字 = 39
            Case "AN"
                列号字母转化为数字 = 40
            Case "AO"
                列号字母转化为数字 = 41
            Case "AP"
                列号字母转化为数字 = 42
            Case "AQ"
                列号字母转化为数字 = 43
            Case "AR"
                列号字母转化为数字 = 44
            Case "AS"
                列号字母转化为数字 = 45
            Case "AT"
                列号字母转化为数字 = 46
            Case "AU"
                列号字母转化为数字 = 47
            Case "AV"
                列号字母转化为数字 = 48
            Case "AW"
                列号字母转化为数字 = 49
            Case "AX"
                列号字母转化为数字 = 50
            Case "AY"
                列号字母转化为数字 = 51
            Case "AZ"
                列号字母转化为数字 = 52
            ' BA = 2 * 26 + 1 = 53, one past AZ = 52. Each block with a leading letter from A
            ' through H holds 26 entries, A through Z, so such a block starts at (leading letter)
            ' * 26 + 1.
            Case "BA"
                列号字母转化为数字 = 53
            Case "BB"
                列号字母转化为数字 = 54
            Case "BC"
                列号字母转化为数字 = 55
            Case "BD"
                列号字母转化为数字 = 56
            Case "BE"
                列号字母转化为数字 = 57
            Case "BF"
                列号字母转化为数字 = 58
            Case "BG"
                列号字母转化为数字 = 59
            Case "BH"
                列号字母转化为数字 = 60
            Case "BI"
                列号字母转化为数字 = 61
            Case "BJ"
                列号字母转化为数字 = 62
            Case "BK"
                列号字母转化为数字 = 63
            Case "BL"
                列号字母转化为数字 = 64
            Case "BM"
                列号字母转化为数字 = 65
            Case "BN"
                列号字母转化为数字 = 66
            Case "BO"
                列号字母转化为数字 = 67
            Case "BP"
                列号字母转化为数字 = 68
            Case "BQ"
                列号字母转化为数字 = 69
            Case "BR"
                列号字母转化为数字 = 70
            Case "BS"
                列号字母转化为数字 = 71
            Case "BT"
                列号字母转化为数字 = 72
            Case "BU"
                列号字母转化为数字 = 73
            Case "BV"
                列号字母转化为数字 = 74
            Case "BW"
                列号字母转化为数字 = 75
            Case "BX"
                列号字母转化为数字 = 76
            Case "BY"
                列号字母转化为数字 = 77
            ' BZ = 2 * 26 + 26 = 78. A second letter of Z always gives a block's top value,
            ' (leading letter + 1) * 26, which is one less than the first label of the next block
            ' (CA = 79).
            Case "BZ"
                列号字母转化为数字 = 78
            Case "CA"
                列号字母转化为数字 = 79
            Case "CB"
                列号字母转化为数字 = 80
            Case "CC"
                列号字母转化为数字 = 81
            Case "CD"
                列号字母转化为数字 = 82
            Case "CE"
                列号字母转化为数字 = 83
            Case "CF"
                列号字母转化为数字 = 84
            Case "CG"
                列号字母转化为数字 = 85
            Case "CH"
                列号字母转化为数字 = 86
            Case "CI"
                列号字母转化为数字 = 87
            Case "CJ"
                列号字母转化为数字 = 88
            Case "CK"
                列号字母转化为数字 = 89
            Case "CL"
                列号字母转化为数字 = 90
            Case "CM"
                列号字母转化为数字 = 91
            Case "CN"
                列号字母转化为数字 = 92
            Case "CO"
                列号字母转化为数字 = 93
            Case "CP"
                列号字母转化为数字 = 94
            Case "CQ"
                列号字母转化为数字 = 95
            Case "CR"
                列号字母转化为数字 = 96
            Case "CS"
                列号字母转化为数字 = 97
            Case "CT"
                列号字母转化为数字 = 98
            Case "CU"
                列号字母转化为数字 = 99
            ' CV = 3 * 26 + 22 = 100, which shows the same rule holds in every block.
            Case "CV"
                列号字母转化为数字 = 100
            Case "CW"
                列号字母转化为数字 = 101
            Case "CX"
                列号字母转化为数字 = 102
            Case "CY"
                列号字母转化为数字 = 103
            Case "CZ"
                列号字母转化为数字 = 104
            Case "DA"
                列号字母转化为数字 = 105
            Case "DB"
                列号字母转化为数字 = 106
            Case "DC"
                列号字母转化为数字 = 107
            Case "DD"
                列号字母转化为数字 = 108
            Case "DE"
                列号字母转化为数字 = 109
            Case "DF"
                列号字母转化为数字 = 110
            Case "DG"
                列号字母转化为数字 = 111
            Case "DH"
                列号字母转化为数字 = 112
            Case "DI"
                列号字母转化为数字 = 113
            Case "DJ"
                列号字母转化为数字 = 114
            Case "DK"
                列号字母转化为数字 = 115
            Case "DL"
                列号字母转化为数字 = 116
            Case "DM"
                列号字母转化为数字 = 117
            Case "DN"
                列号字母转化为数字 = 118
            Case "DO"
                列号字母转化为数字 = 119
            Case "DP"
                列号字母转化为数字 = 120
            Case "DQ"
                列号字母转化为数字 = 121
            Case "DR"
                列号字母转化为数字 = 122
            Case "DS"
                列号字母转化为数字 = 123
            Case "DT"
                列号字母转化为数字 = 124
            Case "DU"
                列号字母转化为数字 = 125
            Case "DV"
                列号字母转化为数字 = 126
            Case "DW"
                列号字母转化为数字 = 127
            Case "DX"
                列号字母转化为数字 = 128
            Case "DY"
                列号字母转化为数字 = 129
            Case "DZ"
                列号字母转化为数字 = 130
            Case "EA"
                列号字母转化为数字 = 131
            Case "EB"
                列号字母转化为数字 = 132
            Case "EC"
                列号字母转化为数字 = 133
            Case "ED"
                列号字母转化为数字 = 134
            Case "EE"
                列号字母转化为数字 = 135
            Case "EF"
                列号字母转化为数字 = 136
            Case "EG"
                列号字母转化为数字 = 137
            Case "EH"
                列号字母转化为数字 = 138
            Case "EI"
                列号字母转化为数字 = 139
            Case "EJ"
                列号字母转化为数字 = 140
            Case "EK"
                列号字母转化为数字 = 141
            Case "EL"
                列号字母转化为数字 = 142
            Case "EM"
                列号字母转化为数字 = 143
            Case "EN"
                列号字母转化为数字 = 144
            Case "EO"
                列号字母转化为数字 = 145
            Case "EP"
                列号字母转化为数字 = 146
            Case "EQ"
                列号字母转化为数字 = 147
            Case "ER"
                列号字母转化为数字 = 148
            Case "ES"
                列号字母转化为数字 = 149
            Case "ET"
                列号字母转化为数字 = 150
            Case "EU"
                列号字母转化为数字 = 151
            Case "EV"
                列号字母转化为数字 = 152
            Case "EW"
                列号字母转化为数字 = 153
            Case "EX"
                列号字母转化为数字 = 154
            Case "EY"
                列号字母转化为数字 = 155
            Case "EZ"
                列号字母转化为数字 = 156
            Case "FA"
                列号字母转化为数字 = 157
            Case "FB"
                列号字母转化为数字 = 158
            Case "FC"
                列号字母转化为数字 = 159
            Case "FD"
                列号字母转化为数字 = 160
            Case "FE"
                列号字母转化为数字 = 161
            Case "FF"
                列号字母转化为数字 = 162
            Case "FG"
                列号字母转化为数字 = 163
            Case "FH"
                列号字母转化为数字 = 164
            Case "FI"
                列号字母转化为数字 = 165
            Case "FJ"
                列号字母转化为数字 = 166
            Case "FK"
                列号字母转化为数字 = 167
            Case "FL"
                列号字母转化为数字 = 168
            Case "FM"
                列号字母转化为数字 = 169
            Case "FN"
                列号字母转化为数字 = 170
            Case "FO"
                列号字母转化为数字 = 171
            Case "FP"
                列号字母转化为数字 = 172
            Case "FQ"
                列号字母转化为数字 = 173
            Case "FR"
                列号字母转化为数字 = 174
            Case "FS"
                列号字母转化为数字 = 175
            Case "FT"
                列号字母转化为数字 = 176
            Case "FU"
                列号字母转化为数字 = 177
            Case "FV"
                列号字母转化为数字 = 178
            Case "FW"
                列号字母转化为数字 = 179
            Case "FX"
                列号字母转化为数字 = 180
            Case "FY"
                列号字母转化为数字 = 181
            Case "FZ"
                列号字母转化为数字 = 182
            Case "GA"
                列号字母转化为数字 = 183
            Case "GB"
                列号字母转化为数字 = 184
            Case "GC"
                列号字母转化为数字 = 185
            Case "GD"
                列号字母转化为数字 = 186
            Case "GE"
                列号字母转化为数字 = 187
            Case "GF"
                列号字母转化为数字 = 188
            Case "GG"
                列号字母转化为数字 = 189
            Case "GH"
                列号字母转化为数字 = 190
            Case "GI"
                列号字母转化为数字 = 191
            Case "GJ"
                列号字母转化为数字 = 192
            Case "GK"
                列号字母转化为数字 = 193
            Case "GL"
                列号字母转化为数字 = 194
            Case "GM"
                列号字母转化为数字 = 195
            Case "GN"
                列号字母转化为数字 = 196
            Case "GO"
                列号字母转化为数字 = 197
            Case "GP"
                列号字母转化为数字 = 198
            Case "GQ"
                列号字母转化为数字 = 199
            Case "GR"
                列号字母转化为数字 = 200
            Case "GS"
                列号字母转化为数字 = 201
            Case "GT"
                列号字母转化为数字 = 202
            Case "GU"
                列号字母转化为数字 = 203
            Case "GV"
                列号字母转化为数字 = 204
            Case "GW"
                列号字母转化为数字 = 205
            Case "GX"
                列号字母转化为数字 = 206
            Case "GY"
                列号字母转化为数字 = 207
            Case "GZ"
                列号字母转化为数字 = 208
            Case "HA"
                列号字母转化为数字 = 209
            Case "HB"
                列号字母转化为数字 = 210
            Case "HC"
                列号字母转化为数字 = 211
            Case "HD"
                列号字母转化为数字 = 212
            Case "HE"
                列号字母转化为数字 = 213
            Case "HF"
                列号字母转化为数字 = 214
            Case "HG"
                列号字母转化为数字 = 215
            Case "HH"
                列号字母转化为数字 = 216
            Case "HI"
                列号字母转化为数字 = 217
            Case "HJ"
                列号字母转化为数字 = 218
            Case "HK"
                列号字母转化为数字 = 219
            Case "HL"
                列号字母转化为数字 = 220
            Case "HM"
                列号字母转化为数字 = 221
            Case "HN"
                列号字母转化为数字 = 222
            Case "HO"
                列号字母转化为数字 = 223
            Case "HP"
                列号字母转化为数字 = 224
            Case "HQ"
                列号字母转化为数字 = 225
            Case "HR"
                列号字母转化为数字 = 226
            Case "HS"
                列号字母转化为数字 = 227
            Case "HT"
                列号字母转化为数字 = 228
            Case "HU"
                列号字母转化为数字 = 229
            Case "HV"
                列号字母转化为数字 = 230
            Case "HW"
                列号字母转化为数字 = 231
            Case "HX"
                列号字母转化为数字 = 232
            Case "HY"
                列号字母转化为数字 = 233
            Case "HZ"
                列号字母转化为数字 = 234
            ' IA = 9 * 26 + 1 = 235 opens the last block of the table. That block runs only to IV,
            ' so it holds 22 entries rather than 26.
            Case "IA"
                列号字母转化为数字 = 235
            Case "IB"
                列号字母转化为数字 = 236
            Case "IC"
                列号字母转化为数字 = 237
            Case "ID"
                列号字母转化为数字 = 238
            Case "IE"
                列号字母转化为数字 = 239
            Case "IF"
                列号字母转化为数字 = 240
            Case "IG"
                列号字母转化为数字 = 241
            Case "IH"
                列号字母转化为数字 = 242
            Case "II"
                列号字母转化为数字 = 243
            Case "IJ"
                列号字母转化为数字 = 244
            Case "IK"
                列号字母转化为数字 = 245
            Case "IL"
                列号字母转化为数字 = 246
            Case "IM"
                列号字母转化为数字 = 247
            Case "IN"
                列号字母转化为数字 = 248
            Case "IO"
                列号字母转化为数字 = 249
            Case "IP"
                列号字母转化为数字 = 250
            Case "IQ"
                列号字母转化为数字 = 251
            Case "IR"
                列号字母转化为数字 = 252
            Case "IS"
                列号字母转化为数字 = 253
            Case "IT"
                列号字母转化为数字 = 254
            ' IU = 9 * 26 + 21 = 255.
            Case "IU"
                列号字母转化为数字 = 255
            ' The table ends at IV = 9 * 26 + 22 = 256. Any edit to the values above must keep the
            ' first * 26 + second rule, because the Case Else arithmetic produces numbers on the
            ' same scale for three-letter labels, starting at AAA = 703, just after ZZ = 26 * 26 +
            ' 26 = 702.
            Case "IV"
                列号字母转化为数字 = 256
            ' Every label not in the table arrives here. That includes the empty string, labels
            ' longer than three characters, digits, lowercase letters under binary comparison, and
            ' whole cell references such as "A1". The result starts at 0 because the loop below
            ' multiplies the running value, and that 0 is also what the caller gets when the label
            ' is not three capital letters.
            Case Else
                列号字母转化为数字 = 0
                ' The Like pattern accepts exactly three characters, each in the A-Z range, so
                ' under binary comparison the loop sees only capital letters and each one adds 1
                ' to 26. The largest possible result is ZZZ = 26 * 676 + 26 * 26 + 26 = 18278,
                ' which fits easily in an Integer, so the running total cannot overflow.
                If 列字符 Like "[A-Z][A-Z][A-Z]" Then
                    ' This is Horner's rule for base 26 with digits 1 to 26: each pass multiplies
                    ' the previous value by 26 and adds the letter's value, AscW(letter) - 64. For
                    ' AAA the passes give 1, then 1 * 26 + 1 = 27, then 27 * 26 + 1 = 703. For XFD
                    ' they give 24, then 24 * 26 + 6 = 630, then 630 * 26 + 4 = 16384. For Each
                    ' over a String yields its characters from left to right, so the first letter
                    ' ends up with the largest weight.
                    For Each 字母 In 列字符
                        列号字母转化为数字 = 列号字母转化为数字 * 26 + AscW(字母) - 64
                    Next
                End If
        End Select
    End Function

#End Region 


End Class
