' Prepares the shared ClsSet state for a numbering-consistency check. It puts the per-format
' counters back to zero and clears the string counters. It refills the C_编号检查 arrays with the
' expected label sequences, then sets each format family's Boolean_检查当前编号 from the flags on
' C_企业化设置. Any code that reads these counters or arrays depends on 初始化_纠错检查 having run first. A
' private helper finds a column's position in a DataTable by name.
Imports System.Windows.Forms

Partial Public Class ClsSet
    Public 中文_第X篇 As Struct_自定义格式
    ''' <summary>
    ''' Holds the label arrays that 初始化_纠错检查 builds; they are empty until that method has run.
    ''' </summary>
    Public C_编号检查 As Struct_编号检查

    ''' <summary>
    ''' Only the members named here are reset. 中文_第X篇, 中文_第X章 and 中文_第X节 lose just Int_当前编号, while
    ''' the multi-level formats also lose their second to fourth counters.
    ''' </summary>
    Public Sub 初始化_纠错检查()
        中文_第X篇.Int_当前编号 = 0
        中文_第X章.Int_当前编号 = 0
        中文_第X节.Int_当前编号 = 0

        数字_2Ji.Int_当前编号 = 0
        数字_2Ji.Int_当前编号2 = 0
        数字_3Ji.Int_当前编号 = 0
        数字_3Ji.Int_当前编号2 = 0
        数字_3Ji.Int_当前编号3 = 0
        数字_4Ji.Int_当前编号 = 0
        数字_4Ji.Int_当前编号2 = 0
        数字_4Ji.Int_当前编号3 = 0
        数字_4Ji.Int_当前编号4 = 0

        中文_图标题.Int_当前编号 = 0
        中文_图标题.Int_当前编号2 = 0
        中文_图标题.Int_当前编号3 = 0
        中文_图标题.Int_当前编号4 = 0

        中文_表标题.Int_当前编号 = 0
        中文_表标题.Int_当前编号2 = 0
        中文_表标题.Int_当前编号3 = 0
        中文_表标题.Int_当前编号4 = 0


        数字_2Ji.Str_当前编号 = String.Empty
        数字_3Ji.Str_当前编号 = String.Empty
        中文_图标题.Str_当前编号 = String.Empty
        中文_表标题.Str_当前编号 = String.Empty


        英文_Tab.Int_当前编号 = 0
        英文_Fig.Int_当前编号 = 0

        英文_ABC.Int_当前编号 = 0
        英文_单圆括号ABC.Int_当前编号 = 0
        英文_双圆括号ABC.Int_当前编号 = 0
        英文_双方括号ABC.Int_当前编号 = 0

        英文_小写abc.Int_当前编号 = 0
        英文_小写单圆括号abc.Int_当前编号 = 0
        英文_小写双圆括号abc.Int_当前编号 = 0
        英文_小写双方括号abc.Int_当前编号 = 0

        特殊字符_罗马123.Int_当前编号 = 0

        中文_一二三.Int_当前编号 = 0
        中文_单圆括号一二三.Int_当前编号 = 0
        中文_双圆括号一二三.Int_当前编号 = 0
        中文_双方括号一二三.Int_当前编号 = 0

        数字_123.Int_当前编号 = 0
        数字_单圆括号123.Int_当前编号 = 0
        数字_双圆括号123.Int_当前编号 = 0
        数字_双方括号123.Int_当前编号 = 0

        特殊字符_圈123.Int_当前编号 = 0


        ' The entry at index n is the label for number n+1, so index 0 holds "1" and index 9 holds
        ' "10". There are 99 entries, so index 98 ("99") is the last.
        C_编号检查.编号检查_数字_123 = New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", _
                         "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", _
                         "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", _
                         "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", _
                         "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", _
                         "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", _
                         "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", _
                         "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", _
                         "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", _
                         "91", "92", "93", "94", "95", "96", "97", "98", "99"}

        ' Uses the same layout as the digit table, with 99 Chinese numerals. Index 10 holds "十一"
        ' and index 19 holds "二十".
        C_编号检查.编号检查_中文_一二三 = New String() {"一", "二", "三", "四", "五", "六", "七", "八", "九", "十", _
                           "十一", "十二", "十三", "十四", "十五", "十六", "十七", "十八", "十九", "二十", _
                           "二十一", "二十二", "二十三", "二十四", "二十五", "二十六", "二十七", "二十八", "二十九", "三十", _
                           "三十一", "三十二", "三十三", "三十四", "三十五", "三十六", "三十七", "三十八", "三十九", "四十", _
                           "四十一", "四十二", "四十三", "四十四", "四十五", "四十六", "四十七", "四十八", "四十九", "五十", _
                           "五十一", "五十二", "五十三", "五十四", "五十五", "五十六", "五十七", "五十八", "五十九", "六十", _
                           "六十一", "六十二", "六十三", "六十四", "六十五", "六十六", "六十七", "六十八", "六十九", "七十", _
                           "七十一", "七十二", "七十三", "七十四", "七十五", "七十六", "七十七", "七十八", "七十九", "八十", _
                           "八十一", "八十二", "八十三", "八十四", "八十五", "八十六", "八十七", "八十八", "八十九", "九十", _
                           "九十一", "九十二", "九十三", "九十四", "九十五", "九十六", "九十七", "九十八", "九十九"}


        ' After "Z" at index 25 the labels continue in two letters, like spreadsheet columns. "AA"
        ' is at index 26 and "BA" at index 52, and the table ends at "CU" for a total of 99
        ' entries (26 + 26 + 26 + 21).
        C_编号检查.编号检查_英文_大写ABC = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", _
                           "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", _
                           "U", "V", "W", "X", "Y", "Z", "AA", "AB", "AC", "AD", _
                           "AE", "AF", "AG", "AH", "AI", "AJ", "AK", "AL", "AM", "AN", _
                           "AO", "AP", "AQ", "AR", "AS", "AT", "AU", "AV", "AW", "AX", _
                           "AY", "AZ", "BA", "BB", "BC", "BD", "BE", "BF", "BG", "BH", _
                           "BI", "BJ", "BK", "BL", "BM", "BN", "BO", "BP", "BQ", "BR", _
                           "BS", "BT", "BU", "BV", "BW", "BX", "BY", "BZ", "CA", "CB", _
                           "CC", "CD", "CE", "CF", "CG", "CH", "CI", "CJ", "CK", "CL", _
                           "CM", "CN", "CO", "CP", "CQ", "CR", "CS", "CT", "CU"}


        ' This is the lowercase counterpart of the uppercase table, with the same 99 positions, so
        ' index 26 is "aa".
        C_编号检查.编号检查_英文_小写abc = New String() {"a", "b", "c", "d", "e", "f", "g", "h", "i", "j", _
                           "k", "l", "m", "n", "o", "p", "q", "r", "s", "t", _
                           "u", "v", "w", "x", "y", "z", "aa", "ab", "ac", "ad", _
                           "ae", "af", "ag", "ah", "ai", "aj", "ak", "al", "am", "an", _
                           "ao", "ap", "aq", "ar", "as", "at", "au", "av", "aw", "ax", _
                           "ay", "az", "ba", "bb", "bc", "bd", "be", "bf", "bg", "bh", _
                           "bi", "bj", "bk", "bl", "bm", "bn", "bo", "bp", "bq", "br", _
                           "bs", "bt", "bu", "bv", "bw", "bx", "by", "bz", "ca", "cb", _
                           "cc", "cd", "ce", "cf", "cg", "ch", "ci", "cj", "ck", "cl", _
                           "cm", "cn", "co", "cp", "cq", "cr", "cs", "ct", "cu"}

        ' There are only 20 entries here (①–⑳), so the last valid index is 19, far short of the 99
        ' in the digit tables.
        C_编号检查.编号检查_特殊字符_圈123 = New String() {"①", "②", "③", "④", "⑤", "⑥", "⑦", _
                         "⑧", "⑨", "⑩", "⑪", "⑫", "⑬", "⑭", _
                         "⑮", "⑯", "⑰", "⑱", "⑲", "⑳"}


        ' This table also has 20 entries. The first twelve are single Roman-numeral characters,
        ' and entries from index 12 onward are multi-character strings.
        C_编号检查.编号检查_特殊字符_罗马123 = New String() {"Ⅰ", "Ⅱ", "Ⅲ", "Ⅳ", "Ⅴ", "Ⅵ", "Ⅶ", _
                                     "Ⅷ", "Ⅸ", "Ⅹ", "Ⅺ", "Ⅻ", _
                                     "XIII", "XIV", "XV", "XVI", "XVII", "XVIII", "XIX", "XX"}

        ' Each block below runs only when its flag is true. When a flag is false, the
        ' Boolean_检查当前编号 values for that family keep whatever they held before.
        If C_企业化设置.纠错报告_标准数字编号检查 Then
            中文_第X节.Boolean_检查当前编号 = True

            中文_第X章.Boolean_检查当前编号 = True

            中文_第X篇.Boolean_检查当前编号 = True
        End If

        ' Under this one flag the Chinese figure and table captions are set to be checked, while
        ' 英文_Fig and 英文_Tab are set to False.
        If C_企业化设置.纠错报告_图表编号检查 Then

            中文_图标题.Boolean_检查当前编号 = True

            英文_Fig.Boolean_检查当前编号 = False

            中文_表标题.Boolean_检查当前编号 = True

            英文_Tab.Boolean_检查当前编号 = False
        End If


        If C_企业化设置.纠错报告_中文编号检查 Then

            中文_一二三.Boolean_检查当前编号 = True

            中文_单圆括号一二三.Boolean_检查当前编号 = True

            中文_双圆括号一二三.Boolean_检查当前编号 = True

            中文_双方括号一二三.Boolean_检查当前编号 = True
        End If


        ' One flag covers plain, bracketed, circled and Roman-numeral numbering alike.
        If C_企业化设置.纠错报告_一般数字编号检查 Then

            数字_123.Boolean_检查当前编号 = True

            数字_单圆括号123.Boolean_检查当前编号 = True

            数字_双圆括号123.Boolean_检查当前编号 = True

            数字_双方括号123.Boolean_检查当前编号 = True

            特殊字符_圈123.Boolean_检查当前编号 = True

            特殊字符_罗马123.Boolean_检查当前编号 = True
        End If

        ' When this flag is true, all eight uppercase and lowercase letter formats have
        ' Boolean_检查当前编号 set to False.
        If C_企业化设置.纠错报告_一般字母编号检查 Then
            英文_ABC.Boolean_检查当前编号 = False

            英文_单圆括号ABC.Boolean_检查当前编号 = False

            英文_双圆括号ABC.Boolean_检查当前编号 = False

            英文_双方括号ABC.Boolean_检查当前编号 = False

            英文_小写abc.Boolean_检查当前编号 = False

            英文_小写单圆括号abc.Boolean_检查当前编号 = False

            英文_小写双圆括号abc.Boolean_检查当前编号 = False

            英文_小写双方括号abc.Boolean_检查当前编号 = False
        End If

    End Sub




    ''' <summary>
    ''' Looks up the column by name and returns its position in the table's column collection.
    ''' Because of On Error Resume Next, an error in the lookup skips the Return and leaves the
    ''' Integer default of 0, which is the same value the first column would give.
    ''' </summary>
    Private Function get_db3value(ByVal mytable As DataTable, _
                        ByVal vale_name As String _
                         ) As Integer
        On Error Resume Next
        Return mytable.Columns.IndexOf(mytable.Columns(vale_name))
    End Function


End Class
