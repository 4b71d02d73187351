' Maps a column identifier to its integer column index. The identifier can take three forms: a
' combined label such as "AB列_28", a bare letter label such as "AB", or a decimal string such as
' "28". The private function does one exact-string lookup over indexes 1 to 256, with one Select
' Case arm per index that lists all three spellings. Anything not listed yields 0, so a caller can
' tell a failed lookup from a real column. The function keeps no state and reads no other member
' except PRV_单元数量限制, so calls need no particular order.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports WdFlySet.BaseModData
Imports WdFlySet.CompareObjects
Imports WdFlySet.ExcelObjects
Imports System.Drawing.Drawing2D

Partial Public Class Form_Excel合并单元批量处理
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 将复合型列号转化为数字型列号，如 "A列_1" ，"A" ，"AB列_28" ，"AB" 等.
    ''' </summary>
    ''' <param name="复合列号"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 复合列号转化为数字列号(ByVal 复合列号 As String) As Integer

        ' 列号 holds the result. Each arm assigns it exactly once, and the single Return at the end
        ' hands it back, so a new arm only needs to set this variable to take part.
        Dim 列号 As Integer
        ' The comparison uses the whole string exactly as passed. Nothing is trimmed or parsed, so
        ' inputs like " A", "A " or "01" match no arm and go to Case Else. A Nothing argument
        ' compares like an empty string, which no arm lists, so it also returns 0.
        Select Case 复合列号
            ' Each arm lists three spellings of the same column: the combined label (letters, then
            ' "列_", then the index), the letters alone, and the index as digits. All three parts
            ' must agree, so "A列_2" appears in no arm and returns 0 rather than 1 or 2.
            Case "A列_1", "A", "1"
                列号 = 1
            Case "B列_2", "B", "2"
                列号 = 2
            Case "C列_3", "C", "3"
                列号 = 3
            Case "D列_4", "D", "4"
                列号 = 4
            Case "E列_5", "E", "5"
                列号 = 5
            Case "F列_6", "F", "6"
                列号 = 6
            Case "G列_7", "G", "7"
                列号 = 7
            Case "H列_8", "H", "8"
                列号 = 8
            Case "I列_9", "I", "9"
                列号 = 9
            ' Here the combined label's number grows to two digits ("J列_10") while the letter part
            ' is still one letter, so the label's length does not track the index.
            Case "J列_10", "J", "10"
                列号 = 10
            Case "K列_11", "K", "11"
                列号 = 11
            Case "L列_12", "L", "12"
                列号 = 12
            Case "M列_13", "M", "13"
                列号 = 13
            Case "N列_14", "N", "14"
                列号 = 14
            Case "O列_15", "O", "15"
                列号 = 15
            Case "P列_16", "P", "16"
                列号 = 16
            Case "Q列_17", "Q", "17"
                列号 = 17
            Case "R列_18", "R", "18"
                列号 = 18
            Case "S列_19", "S", "19"
                列号 = 19
            Case "T列_20", "T", "20"
                列号 = 20
            Case "U列_21", "U", "21"
                列号 = 21
            Case "V列_22", "V", "22"
                列号 = 22
            Case "W列_23", "W", "23"
                列号 = 23
            Case "X列_24", "X", "24"
                列号 = 24
            Case "Y列_25", "Y", "25"
                列号 = 25
            ' "Z" is the last single-letter label. After it the letter labels count in base 26
            ' without a zero digit, with A=1 through Z=26.
            Case "Z列_26", "Z", "26"
                列号 = 26
            ' Two-letter labels follow index = 26 × first letter + second letter. For example,
            ' "AA" = 26×1 + 1 = 27, which matches the digit form "27" in the same arm.
            Case "AA列_27", "AA", "27"
                列号 = 27
            Case "AB列_28", "AB", "28"
                列号 = 28
            Case "AC列_29", "AC", "29"
                列号 = 29
            Case "AD列_30", "AD", "30"
                列号 = 30
            Case "AE列_31", "AE", "31"
                列号 = 31
            Case "AF列_32", "AF", "32"
                列号 = 32
            Case "AG列_33", "AG", "33"
                列号 = 33
            Case "AH列_34", "AH", "34"
                列号 = 34
            Case "AI列_35", "AI", "35"
                列号 = 35
            Case "AJ列_36", "AJ", "36"
                列号 = 36
            Case "AK列_37", "AK", "37"
                列号 = 37
            Case "AL列_38", "AL", "38"
                列号 = 38
            Case "AM列_39", "AM", "39"
                列号 = 39
            Case "AN列_40", "AN", "40"
                列号 = 40
            Case "AO列_41", "AO", "41"
                列号 = 41
            Case "AP列_42", "AP", "42"
                列号 = 42
            Case "AQ列_43", "AQ", "43"
                列号 = 43
            Case "AR列_44", "AR", "44"
                列号 = 44
            Case "AS列_45", "AS", "45"
                列号 = 45
            Case "AT列_46", "AT", "46"
                列号 = 46
            Case "AU列_47", "AU", "47"
                列号 = 47
            Case "AV列_48", "AV", "48"
                列号 = 48
            Case "AW列_49", "AW", "49"
                列号 = 49
            Case "AX列_50", "AX", "50"
                列号 = 50
            Case "AY列_51", "AY", "51"
                列号 = 51
            ' "AZ" = 26×1 + 26 = 52, and the next arm "BA" = 26×2 + 1 = 53. The second letter
            ' wraps from Z back to A while the first letter advances, which is why there is no
            ' "A0"-style label.
            Case "AZ列_52", "AZ", "52"
                列号 = 52
            Case "BA列_53", "BA", "53"
                列号 = 53
            Case "BB列_54", "BB", "54"
                列号 = 54
            Case "BC列_55", "BC", "55"
                列号 = 55
            Case "BD列_56", "BD", "56"
                列号 = 56
            Case "BE列_57", "BE", "57"
                列号 = 57
            Case "BF列_58", "BF", "58"
                列号 = 58
            Case "BG列_59", "BG", "59"
                列号 = 59
            Case "BH列_60", "BH", "60"
                列号 = 60
            Case "BI列_61", "BI", "61"
                列号 = 61
            Case "BJ列_62", "BJ", "62"
                列号 = 62
            Case "BK列_63", "BK", "63"
                列号 = 63
            Case "BL列_64", "BL", "64"
                列号 = 64
            Case "BM列_65", "BM", "65"
                列号 = 65
            Case "BN列_66", "BN", "66"
                列号 = 66
            Case "BO列_67", "BO", "67"
                列号 = 67
            Case "BP列_68", "BP", "68"
                列号 = 68
            Case "BQ列_69", "BQ", "69"
                列号 = 69
            Case "BR列_70", "BR", "70"
                列号 = 70
            Case "BS列_71", "BS", "71"
                列号 = 71
            Case "BT列_72", "BT", "72"
                列号 = 72
            Case "BU列_73", "BU", "73"
                列号 = 73
            Case "BV列_74", "BV", "74"
                列号 = 74
            Case "BW列_75", "BW", "75"
                列号 = 75
            Case "BX列_76", "BX", "76"
                列号 = 76
            Case "BY列_77", "BY", "77"
                列号 = 77
            Case "BZ列_78", "BZ", "78"
                列号 = 78
            ' "CA" = 26×3 + 1 = 79 follows "BZ" = 26×2 + 26 = 78, the same wrap as at "BA".
            Case "CA列_79", "CA", "79"
                列号 = 79
            Case "CB列_80", "CB", "80"
                列号 = 80
            Case "CC列_81", "CC", "81"
                列号 = 81
            Case "CD列_82", "CD", "82"
                列号 = 82
            Case "CE列_83", "CE", "83"
                列号 = 83
            Case "CF列_84", "CF", "84"
                列号 = 84
            Case "CG列_85", "CG", "85"
                列号 = 85
            Case "CH列_86", "CH", "86"
                列号 = 86
            Case "CI列_87", "CI", "87"
                列号 = 87
            Case "CJ列_88", "CJ", "88"
                列号 = 88
            Case "CK列_89", "CK", "89"
                列号 = 89
            Case "CL列_90", "CL", "90"
                列号 = 90
            Case "CM列_91", "CM", "91"
                列号 = 91
            Case "CN列_92", "CN", "92"
                列号 = 92
            Case "CO列_93", "CO", "93"
                列号 = 93
            Case "CP列_94", "CP", "94"
                列号 = 94
            Case "CQ列_95", "CQ", "95"
                列号 = 95
            Case "CR列_96", "CR", "96"
                列号 = 96
            Case "CS列_97", "CS", "97"
                列号 = 97
            Case "CT列_98", "CT", "98"
                列号 = 98
            Case "CU列_99", "CU", "99"
                列号 = 99
            ' As a check, "CV" = 26×3 + 22 = 100, matching the digit form "100". The numeric
            ' spellings are plain decimals without padding, so "0100" would not match.
            Case "CV列_100", "CV", "100"
                列号 = 100
            Case "CW列_101", "CW", "101"
                列号 = 101
            Case "CX列_102", "CX", "102"
                列号 = 102
            Case "CY列_103", "CY", "103"
                列号 = 103
            Case "CZ列_104", "CZ", "104"
                列号 = 104
            Case "DA列_105", "DA", "105"
                列号 = 105
            Case "DB列_106", "DB", "106"
                列号 = 106
            Case "DC列_107", "DC", "107"
                列号 = 107
            Case "DD列_108", "DD", "108"
                列号 = 108
            Case "DE列_109", "DE", "109"
                列号 = 109
            Case "DF列_110", "DF", "110"
                列号 = 110
            Case "DG列_111", "DG", "111"
                列号 = 111
            Case "DH列_112", "DH", "112"
                列号 = 112
            Case "DI列_113", "DI", "113"
                列号 = 113
            Case "DJ列_114", "DJ", "114"
                列号 = 114
            Case "DK列_115", "DK", "115"
                列号 = 115
            Case "DL列_116", "DL", "116"
                列号 = 116
            Case "DM列_117", "DM", "117"
                列号 = 117
            Case "DN列_118", "DN", "118"
                列号 = 118
            Case "DO列_119", "DO", "119"
                列号 = 119
            Case "DP列_120", "DP", "120"
                列号 = 120
            Case "DQ列_121", "DQ", "121"
                列号 = 121
            Case "DR列_122", "DR", "122"
                列号 = 122
            Case "DS列_123", "DS", "123"
                列号 = 123
            Case "DT列_124", "DT", "124"
                列号 = 124
            Case "DU列_125", "DU", "125"
                列号 = 125
            Case "DV列_126", "DV", "126"
                列号 = 126
            Case "DW列_127", "DW", "127"
                列号 = 127
            Case "DX列_128", "DX", "128"
                列号 = 128
            Case "DY列_129", "DY", "129"
                列号 = 129
            ' "DZ" = 26×4 + 26 = 130. Every "?Z" arm lands on a multiple of 26, which is a quick
            ' way to spot a mistyped arm when editing the table.
            Case "DZ列_130", "DZ", "130"
                列号 = 130
            Case "EA列_131", "EA", "131"
                列号 = 131
            Case "EB列_132", "EB", "132"
                列号 = 132
            Case "EC列_133", "EC", "133"
                列号 = 133
            Case "ED列_134", "ED", "134"
                列号 = 134
            Case "EE列_135", "EE", "135"
                列号 = 135
            Case "EF列_136", "EF", "136"
                列号 = 136
            Case "EG列_137", "EG", "137"
                列号 = 137
            Case "EH列_138", "EH", "138"
                列号 = 138
            Case "EI列_139", "EI", "139"
                列号 = 139
            Case "EJ列_140", "EJ", "140"
                列号 = 140
            Case "EK列_141", "EK", "141"
                列号 = 141
            Case "EL列_142", "EL", "142"
                列号 = 142
            Case "EM列_143", "EM", "143"
                列号 = 143
            Case "EN列_144", "EN", "144"
                列号 = 144
            Case "EO列_145", "EO", "145"
                列号 = 145
            Case "EP列_146", "EP", "146"
                列号 = 146
            Case "EQ列_147", "EQ", "147"
                列号 = 147
            Case "ER列_148", "ER", "148"
                列号 = 148
            Case "ES列_149", "ES", "149"
                列号 = 149
            Case "ET列_150", "ET", "150"
                列号 = 150
            Case "EU列_151", "EU", "151"
                列号 = 151
            Case "EV列_152", "EV", "152"
                列号 = 152
            Case "EW列_153", "EW", "153"
                列号 = 153
            Case "EX列_154", "EX", "154"
                列号 = 154
            Case "EY列_155", "EY", "155"
                列号 = 155
            Case "EZ列_156", "EZ", "156"
                列号 = 156
            Case "FA列_157", "FA", "157"
                列号 = 157
            Case "FB列_158", "FB", "158"
                列号 = 158
            Case "FC列_159", "FC", "159"
                列号 = 159
            Case "FD列_160", "FD", "160"
                列号 = 160
            Case "FE列_161", "FE", "161"
                列号 = 161
            Case "FF列_162", "FF", "162"
                列号 = 162
            Case "FG列_163", "FG", "163"
                列号 = 163
            Case "FH列_164", "FH", "164"
                列号 = 164
            Case "FI列_165", "FI", "165"
                列号 = 165
            Case "FJ列_166", "FJ", "166"
                列号 = 166
            Case "FK列_167", "FK", "167"
                列号 = 167
            Case "FL列_168", "FL", "168"
                列号 = 168
            Case "FM列_169", "FM", "169"
                列号 = 169
            Case "FN列_170", "FN", "170"
                列号 = 170
            Case "FO列_171", "FO", "171"
                列号 = 171
            Case "FP列_172", "FP", "172"
                列号 = 172
            Case "FQ列_173", "FQ", "173"
                列号 = 173
            Case "FR列_174", "FR", "174"
                列号 = 174
            Case "FS列_175", "FS", "175"
                列号 = 175
            Case "FT列_176", "FT", "176"
                列号 = 176
            Case "FU列_177", "FU", "177"
                列号 = 177
            Case "FV列_178", "FV", "178"
                列号 = 178
            Case "FW列_179", "FW", "179"
                列号 = 179
            Case "FX列_180", "FX", "180"
                列号 = 180
            Case "FY列_181", "FY", "181"
                列号 = 181
            Case "FZ列_182", "FZ", "182"
                列号 = 182
            Case "GA列_183", "GA", "183"
                列号 = 183
            Case "GB列_184", "GB", "184"
                列号 = 184
            Case "GC列_185", "GC", "185"
                列号 = 185
            Case "GD列_186", "GD", "186"
                列号 = 186
            Case "GE列_187", "GE", "187"
                列号 = 187
            Case "GF列_188", "GF", "188"
                列号 = 188
            Case "GG列_189", "GG", "189"
                列号 = 189
            Case "GH列_190", "GH", "190"
                列号 = 190
            Case "GI列_191", "GI", "191"
                列号 = 191
            Case "GJ列_192", "GJ", "192"
                列号 = 192
            Case "GK列_193", "GK", "193"
                列号 = 193
            Case "GL列_194", "GL", "194"
                列号 = 194
            Case "GM列_195", "GM", "195"
                列号 = 195
            Case "GN列_196", "GN", "196"
                列号 = 196
            Case "GO列_197", "GO", "197"
                列号 = 197
            Case "GP列_198", "GP", "198"
                列号 = 198
            Case "GQ列_199", "GQ", "199"
                列号 = 199
            Case "GR列_200", "GR", "200"
                列号 = 200
            Case "GS列_201", "GS", "201"
                列号 = 201
            Case "GT列_202", "GT", "202"
                列号 = 202
            Case "GU列_203", "GU", "203"
                列号 = 203
            Case "GV列_204", "GV", "204"
                列号 = 204
            Case "GW列_205", "GW", "205"
                列号 = 205
            Case "GX列_206", "GX", "206"
                列号 = 206
            Case "GY列_207", "GY", "207"
                列号 = 207
            ' "GZ" = 26×7 + 26 = 208, consistent with the multiple-of-26 pattern for labels ending
            ' in Z.
            Case "GZ列_208", "GZ", "208"
                列号 = 208
            Case "HA列_209", "HA", "209"
                列号 = 209
            Case "HB列_210", "HB", "210"
                列号 = 210
            Case "HC列_211", "HC", "211"
                列号 = 211
            Case "HD列_212", "HD", "212"
                列号 = 212
            Case "HE列_213", "HE", "213"
                列号 = 213
            Case "HF列_214", "HF", "214"
                列号 = 214
            Case "HG列_215", "HG", "215"
                列号 = 215
            Case "HH列_216", "HH", "216"
                列号 = 216
            Case "HI列_217", "HI", "217"
                列号 = 217
            Case "HJ列_218", "HJ", "218"
                列号 = 218
            Case "HK列_219", "HK", "219"
                列号 = 219
            Case "HL列_220", "HL", "220"
                列号 = 220
            Case "HM列_221", "HM", "221"
                列号 = 221
            Case "HN列_222", "HN", "222"
                列号 = 222
            Case "HO列_223", "HO", "223"
                列号 = 223
            Case "HP列_224", "HP", "224"
                列号 = 224
            Case "HQ列_225", "HQ", "225"
                列号 = 225
            Case "HR列_226", "HR", "226"
                列号 = 226
            Case "HS列_227", "HS", "227"
                列号 = 227
            Case "HT列_228", "HT", "228"
                列号 = 228
            Case "HU列_229", "HU", "229"
                列号 = 229
            Case "HV列_230", "HV", "230"
                列号 = 230
            Case "HW列_231", "HW", "231"
                列号 = 231
            Case "HX列_232", "HX", "232"
                列号 = 232
            Case "HY列_233", "HY", "233"
                列号 = 233
            Case "HZ列_234", "HZ", "234"
                列号 = 234
            Case "IA列_235", "IA", "235"
                列号 = 235
            Case "IB列_236", "IB", "236"
                列号 = 236
            Case "IC列_237", "IC", "237"
                列号 = 237
            Case "ID列_238", "ID", "238"
                列号 = 238
            Case "IE列_239", "IE", "239"
                列号 = 239
            ' "IF" is only a string literal here, like "DO", "IN" and "IS" elsewhere in the list.
            ' It matches the text "IF" the same way as any other label.
            Case "IF列_240", "IF", "240"
                列号 = 240
            Case "IG列_241", "IG", "241"
                列号 = 241
            Case "IH列_242", "IH", "242"
                列号 = 242
            Case "II列_243", "II", "243"
                列号 = 243
            Case "IJ列_244", "IJ", "244"
                列号 = 244
            Case "IK列_245", "IK", "245"
                列号 = 245
            Case "IL列_246", "IL", "246"
                列号 = 246
            Case "IM列_247", "IM", "247"
                列号 = 247
            Case "IN列_248", "IN", "248"
                列号 = 248
            Case "IO列_249", "IO", "249"
                列号 = 249
            Case "IP列_250", "IP", "250"
                列号 = 250
            Case "IQ列_251", "IQ", "251"
                列号 = 251
            Case "IR列_252", "IR", "252"
                列号 = 252
            Case "IS列_253", "IS", "253"
                列号 = 253
            Case "IT列_254", "IT", "254"
                列号 = 254
            ' "IU" = 26×9 + 21 = 255 is the last arm whose result is written as a literal index.
            Case "IU列_255", "IU", "255"
                列号 = 255
            ' The last listed column is "IV" = 26×9 + 22 = 256. It is the only arm whose result is
            ' not a literal: it returns the value of PRV_单元数量限制. What callers get for "IV",
            ' "IV列_256" or "256" therefore follows that field. Labels past IV, such as "IW" or
            ' "257", are not listed at all.
            Case "IV列_256", "IV", "256"
                列号 = PRV_单元数量限制
            ' Every unlisted input lands here. That includes empty text, indexes above 256, letter
            ' labels past IV, and combined labels whose number does not match their letters. No
            ' literal arm returns 0, so this value marks a failed lookup.
            Case Else
                列号 = 0  '代表其它非数字型，字符串或X列式样
        End Select

        ' This is the single exit point. The result is a literal from 1 to 255, the value of
        ' PRV_单元数量限制 for the IV arm, or 0 when nothing matched.
        Return 列号

    End Function


End Class
