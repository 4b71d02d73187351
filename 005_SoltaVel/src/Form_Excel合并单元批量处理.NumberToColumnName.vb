' Converts a worksheet column number from 1 to 256 into a label that pairs the spreadsheet letter
' name with the number, such as "AB列_28", and falls back to the plain decimal number for any other
' value. The conversion is a fixed lookup table inside one private function of the form's partial
' class. It reads and writes no state, so it can be called at any time and in any order. The
' letter names follow Excel column lettering, in which A to Z are followed by AA, AB and so on.
Imports Microsoft.Office.Interop

Partial Public Class Form_Excel合并单元批量处理
    Inherits Form

#Region "*******************************工具函数*******************************"

    ''' <summary>
    ''' The result depends only on 数字列号, and no field of the form is touched. Inside 1 to 256 the
    ''' output is the letter name, the character 列, an underscore and the same number in decimal.
    ''' Code that splits the label on the underscore gets the number back. Outside that range the
    ''' label has no letters and no underscore, so such code must also handle the bare-number form.
    ''' </summary>
    Private Function 数字列号转化为复合列号(ByVal 数字列号 As Int32) As String
        ' Every branch of the Select below, including Case Else, assigns this variable, so the
        ' function never returns Nothing.
        Dim 返回值 As String
        ' Matching is by exact equality against literal constants, with no arithmetic, so no Int32
        ' input can overflow here. Extending the table past 256 means adding cases that continue
        ' the same letter sequence, and the Else fallback then starts where the new cases end.
        Select Case 数字列号
            ' Columns 1 to 26 take a single letter, the n-th letter of the alphabet.
            Case 1
                返回值 = "A列_1"
            Case 2
                返回值 = "B列_2"
            Case 3
                返回值 = "C列_3"
            Case 4
                返回值 = "D列_4"
            Case 5
                返回值 = "E列_5"
            Case 6
                返回值 = "F列_6"
            Case 7
                返回值 = "G列_7"
            Case 8
                返回值 = "H列_8"
            Case 9
                返回值 = "I列_9"
            Case 10
                返回值 = "J列_10"
            Case 11
                返回值 = "K列_11"
            Case 12
                返回值 = "L列_12"
            Case 13
                返回值 = "M列_13"
            Case 14
                返回值 = "N列_14"
            Case 15
                返回值 = "O列_15"
            Case 16
                返回值 = "P列_16"
            Case 17
                返回值 = "Q列_17"
            Case 18
                返回值 = "R列_18"
            Case 19
                返回值 = "S列_19"
            Case 20
                返回值 = "T列_20"
            Case 21
                返回值 = "U列_21"
            Case 22
                返回值 = "V列_22"
            Case 23
                返回值 = "W列_23"
            Case 24
                返回值 = "X列_24"
            Case 25
                返回值 = "Y列_25"
            ' Z is the last single-letter name. The next number starts the two-letter names rather
            ' than using a zero digit, because this column lettering counts in base 26 with no
            ' zero.
            Case 26
                返回值 = "Z列_26"
            ' For two letters, the first is the letter at position (n-1)\26 and the second is the
            ' letter at position ((n-1) Mod 26)+1. Here 27-1=26 and 26\26=1 gives A, while 26 Mod
            ' 26=0 plus 1 gives A, so 27 is AA.
            Case 27
                返回值 = "AA列_27"
            Case 28
                返回值 = "AB列_28"
            Case 29
                返回值 = "AC列_29"
            Case 30
                返回值 = "AD列_30"
            Case 31
                返回值 = "AE列_31"
            Case 32
                返回值 = "AF列_32"
            Case 33
                返回值 = "AG列_33"
            Case 34
                返回值 = "AH列_34"
            Case 35
                返回值 = "AI列_35"
            Case 36
                返回值 = "AJ列_36"
            Case 37
                返回值 = "AK列_37"
            Case 38
                返回值 = "AL列_38"
            Case 39
                返回值 = "AM列_39"
            Case 40
                返回值 = "AN列_40"
            Case 41
                返回值 = "AO列_41"
            Case 42
                返回值 = "AP列_42"
            Case 43
                返回值 = "AQ列_43"
            Case 44
                返回值 = "AR列_44"
            Case 45
                返回值 = "AS列_45"
            Case 46
                返回值 = "AT列_46"
            Case 47
                返回值 = "AU列_47"
            Case 48
                返回值 = "AV列_48"
            Case 49
                返回值 = "AW列_49"
            Case 50
                返回值 = "AX列_50"
            Case 51
                返回值 = "AY列_51"
            Case 52
                返回值 = "AZ列_52"
            ' The first letter carries here. 52 gave 51\26=1 for A and 51 Mod 26=25 plus 1 for Z,
            ' so AZ. 53 gives 52\26=2 for B and 52 Mod 26=0 plus 1 for A, so BA.
            Case 53
                返回值 = "BA列_53"
            Case 54
                返回值 = "BB列_54"
            Case 55
                返回值 = "BC列_55"
            Case 56
                返回值 = "BD列_56"
            Case 57
                返回值 = "BE列_57"
            Case 58
                返回值 = "BF列_58"
            Case 59
                返回值 = "BG列_59"
            Case 60
                返回值 = "BH列_60"
            Case 61
                返回值 = "BI列_61"
            Case 62
                返回值 = "BJ列_62"
            Case 63
                返回值 = "BK列_63"
            Case 64
                返回值 = "BL列_64"
            Case 65
                返回值 = "BM列_65"
            Case 66
                返回值 = "BN列_66"
            Case 67
                返回值 = "BO列_67"
            Case 68
                返回值 = "BP列_68"
            Case 69
                返回值 = "BQ列_69"
            Case 70
                返回值 = "BR列_70"
            Case 71
                返回值 = "BS列_71"
            Case 72
                返回值 = "BT列_72"
            Case 73
                返回值 = "BU列_73"
            Case 74
                返回值 = "BV列_74"
            Case 75
                返回值 = "BW列_75"
            Case 76
                返回值 = "BX列_76"
            Case 77
                返回值 = "BY列_77"
            Case 78
                返回值 = "BZ列_78"
            ' Same carry as at BA. 79-1=78, 78\26=3 gives C and 78 Mod 26=0 plus 1 gives A, so CA.
            ' Each first letter k covers the 26 numbers from 26k+1 to 26k+26, and for C that is 79
            ' to 104.
            Case 79
                返回值 = "CA列_79"
            Case 80
                返回值 = "CB列_80"
            Case 81
                返回值 = "CC列_81"
            Case 82
                返回值 = "CD列_82"
            Case 83
                返回值 = "CE列_83"
            Case 84
                返回值 = "CF列_84"
            Case 85
                返回值 = "CG列_85"
            Case 86
                返回值 = "CH列_86"
            Case 87
                返回值 = "CI列_87"
            Case 88
                返回值 = "CJ列_88"
            Case 89
                返回值 = "CK列_89"
            Case 90
                返回值 = "CL列_90"
            Case 91
                返回值 = "CM列_91"
            Case 92
                返回值 = "CN列_92"
            Case 93
                返回值 = "CO列_93"
            Case 94
                返回值 = "CP列_94"
            Case 95
                返回值 = "CQ列_95"
            Case 96
                返回值 = "CR列_96"
            Case 97
                返回值 = "CS列_97"
            Case 98
                返回值 = "CT列_98"
            Case 99
                返回值 = "CU列_99"
            ' Worked example from the middle of the table: 100-1=99, 99\26=3 gives C, and 99 Mod
            ' 26=21 plus 1 gives 22, the letter V, hence CV.
            Case 100
                返回值 = "CV列_100"
            Case 101
                返回值 = "CW列_101"
            Case 102
                返回值 = "CX列_102"
            Case 103
                返回值 = "CY列_103"
            Case 104
                返回值 = "CZ列_104"
            Case 105
                返回值 = "DA列_105"
            Case 106
                返回值 = "DB列_106"
            Case 107
                返回值 = "DC列_107"
            Case 108
                返回值 = "DD列_108"
            Case 109
                返回值 = "DE列_109"
            Case 110
                返回值 = "DF列_110"
            Case 111
                返回值 = "DG列_111"
            Case 112
                返回值 = "DH列_112"
            Case 113
                返回值 = "DI列_113"
            Case 114
                返回值 = "DJ列_114"
            Case 115
                返回值 = "DK列_115"
            Case 116
                返回值 = "DL列_116"
            Case 117
                返回值 = "DM列_117"
            Case 118
                返回值 = "DN列_118"
            Case 119
                返回值 = "DO列_119"
            Case 120
                返回值 = "DP列_120"
            Case 121
                返回值 = "DQ列_121"
            Case 122
                返回值 = "DR列_122"
            Case 123
                返回值 = "DS列_123"
            Case 124
                返回值 = "DT列_124"
            Case 125
                返回值 = "DU列_125"
            Case 126
                返回值 = "DV列_126"
            Case 127
                返回值 = "DW列_127"
            Case 128
                返回值 = "DX列_128"
            Case 129
                返回值 = "DY列_129"
            Case 130
                返回值 = "DZ列_130"
            Case 131
                返回值 = "EA列_131"
            Case 132
                返回值 = "EB列_132"
            Case 133
                返回值 = "EC列_133"
            Case 134
                返回值 = "ED列_134"
            Case 135
                返回值 = "EE列_135"
            Case 136
                返回值 = "EF列_136"
            Case 137
                返回值 = "EG列_137"
            Case 138
                返回值 = "EH列_138"
            Case 139
                返回值 = "EI列_139"
            Case 140
                返回值 = "EJ列_140"
            Case 141
                返回值 = "EK列_141"
            Case 142
                返回值 = "EL列_142"
            Case 143
                返回值 = "EM列_143"
            Case 144
                返回值 = "EN列_144"
            Case 145
                返回值 = "EO列_145"
            Case 146
                返回值 = "EP列_146"
            Case 147
                返回值 = "EQ列_147"
            Case 148
                返回值 = "ER列_148"
            Case 149
                返回值 = "ES列_149"
            Case 150
                返回值 = "ET列_150"
            Case 151
                返回值 = "EU列_151"
            Case 152
                返回值 = "EV列_152"
            Case 153
                返回值 = "EW列_153"
            Case 154
                返回值 = "EX列_154"
            Case 155
                返回值 = "EY列_155"
            Case 156
                返回值 = "EZ列_156"
            Case 157
                返回值 = "FA列_157"
            Case 158
                返回值 = "FB列_158"
            Case 159
                返回值 = "FC列_159"
            Case 160
                返回值 = "FD列_160"
            Case 161
                返回值 = "FE列_161"
            Case 162
                返回值 = "FF列_162"
            Case 163
                返回值 = "FG列_163"
            Case 164
                返回值 = "FH列_164"
            Case 165
                返回值 = "FI列_165"
            Case 166
                返回值 = "FJ列_166"
            Case 167
                返回值 = "FK列_167"
            Case 168
                返回值 = "FL列_168"
            Case 169
                返回值 = "FM列_169"
            Case 170
                返回值 = "FN列_170"
            Case 171
                返回值 = "FO列_171"
            Case 172
                返回值 = "FP列_172"
            Case 173
                返回值 = "FQ列_173"
            Case 174
                返回值 = "FR列_174"
            Case 175
                返回值 = "FS列_175"
            Case 176
                返回值 = "FT列_176"
            Case 177
                返回值 = "FU列_177"
            Case 178
                返回值 = "FV列_178"
            Case 179
                返回值 = "FW列_179"
            Case 180
                返回值 = "FX列_180"
            Case 181
                返回值 = "FY列_181"
            Case 182
                返回值 = "FZ列_182"
            Case 183
                返回值 = "GA列_183"
            Case 184
                返回值 = "GB列_184"
            Case 185
                返回值 = "GC列_185"
            Case 186
                返回值 = "GD列_186"
            Case 187
                返回值 = "GE列_187"
            Case 188
                返回值 = "GF列_188"
            Case 189
                返回值 = "GG列_189"
            Case 190
                返回值 = "GH列_190"
            Case 191
                返回值 = "GI列_191"
            Case 192
                返回值 = "GJ列_192"
            Case 193
                返回值 = "GK列_193"
            Case 194
                返回值 = "GL列_194"
            Case 195
                返回值 = "GM列_195"
            Case 196
                返回值 = "GN列_196"
            Case 197
                返回值 = "GO列_197"
            Case 198
                返回值 = "GP列_198"
            Case 199
                返回值 = "GQ列_199"
            Case 200
                返回值 = "GR列_200"
            Case 201
                返回值 = "GS列_201"
            Case 202
                返回值 = "GT列_202"
            Case 203
                返回值 = "GU列_203"
            Case 204
                返回值 = "GV列_204"
            Case 205
                返回值 = "GW列_205"
            Case 206
                返回值 = "GX列_206"
            Case 207
                返回值 = "GY列_207"
            ' 208-1=207, 207\26=7 gives G, and 207 Mod 26=25 plus 1 gives 26, the letter Z. So GZ
            ' closes the G block that began at 183, and 209 moves on to HA.
            Case 208
                返回值 = "GZ列_208"
            Case 209
                返回值 = "HA列_209"
            Case 210
                返回值 = "HB列_210"
            Case 211
                返回值 = "HC列_211"
            Case 212
                返回值 = "HD列_212"
            Case 213
                返回值 = "HE列_213"
            Case 214
                返回值 = "HF列_214"
            Case 215
                返回值 = "HG列_215"
            Case 216
                返回值 = "HH列_216"
            Case 217
                返回值 = "HI列_217"
            Case 218
                返回值 = "HJ列_218"
            Case 219
                返回值 = "HK列_219"
            Case 220
                返回值 = "HL列_220"
            Case 221
                返回值 = "HM列_221"
            Case 222
                返回值 = "HN列_222"
            Case 223
                返回值 = "HO列_223"
            Case 224
                返回值 = "HP列_224"
            Case 225
                返回值 = "HQ列_225"
            Case 226
                返回值 = "HR列_226"
            Case 227
                返回值 = "HS列_227"
            Case 228
                返回值 = "HT列_228"
            Case 229
                返回值 = "HU列_229"
            Case 230
                返回值 = "HV列_230"
            Case 231
                返回值 = "HW列_231"
            Case 232
                返回值 = "HX列_232"
            Case 233
                返回值 = "HY列_233"
            Case 234
                返回值 = "HZ列_234"
            Case 235
                返回值 = "IA列_235"
            Case 236
                返回值 = "IB列_236"
            Case 237
                返回值 = "IC列_237"
            Case 238
                返回值 = "ID列_238"
            Case 239
                返回值 = "IE列_239"
            Case 240
                返回值 = "IF列_240"
            Case 241
                返回值 = "IG列_241"
            Case 242
                返回值 = "IH列_242"
            Case 243
                返回值 = "II列_243"
            Case 244
                返回值 = "IJ列_244"
            Case 245
                返回值 = "IK列_245"
            Case 246
                返回值 = "IL列_246"
            Case 247
                返回值 = "IM列_247"
            Case 248
                返回值 = "IN列_248"
            Case 249
                返回值 = "IO列_249"
            Case 250
                返回值 = "IP列_250"
            Case 251
                返回值 = "IQ列_251"
            Case 252
                返回值 = "IR列_252"
            Case 253
                返回值 = "IS列_253"
            Case 254
                返回值 = "IT列_254"
            Case 255
                返回值 = "IU列_255"
            ' 256 is the last labelled number. 255\26=9 gives I, and 255 Mod 26=21 plus 1 gives
            ' 22, the letter V, so IV. Columns A to IV are the 256 columns of the older binary
            ' Excel worksheet format.
            Case 256
                返回值 = "IV列_256"
            ' Zero, negative numbers and anything above 256 land here and come back as only the
            ' decimal text, with no letters and no 列_ part. For example, 257 gives "257" and -1
            ' gives "-1". Int32.MinValue converts too, because ToString performs no arithmetic
            ' that could overflow.
            Case Else
                返回值 = 数字列号.ToString
        End Select
        ' Callers receive one of two shapes, the labelled form or the bare number, and can tell
        ' them apart by whether the text contains the underscore.
        Return 返回值
    End Function

#End Region


End Class
