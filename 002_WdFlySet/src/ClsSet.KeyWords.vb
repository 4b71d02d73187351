''' <summary>
''' The fixed character sets the layout and check jobs look characters up in (KeyWords), and the
''' caption keys of C_R3. They are set when the settings object is made, before any settings
''' load, since DB3读取参数_章与节 takes its default measure words from KeyWords.
''' </summary>
Partial Public Class ClsSet

    Public Sub New()
        Const 字母 As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        Const 数字 As String = "0123456789"
        Const 中文符号 As String = "，。、；：？！“”‘’（）《》〈〉【】〔〕—…·"
        With KeyWords
            .Str_空格 = " " & ChrW(12288) & ChrW(160)
            .Str_空格和制表符 = .Str_空格 & vbTab
            .Str_段前特殊字符 = "●○◆◇■□★☆▲△▼▽◎※→·•"
            ' The character before 表 or 图 that makes it part of a word, not a caption: 列表, 代表, 意图, 地图 ...
            .Str_表名排除字符 = "列代发报仪课时电水价码见如上下"
            .Str_图名排除字符 = "试企意地蓝构绘制草版视宏力"
            .Str_图表前后注释特征 = "注附例说备资来*＊"
            ' The character after 注, 附 or 例 that makes an ordinary word: 注意, 附近, 例如 ...
            .Str_注后排除字符 = "意册射入重视销塑水"
            .Str_附后排除字符 = "近加和属庸带议着"
            .Str_例后排除字符 = "如外行会假子题句"
            .Str_中文后编号特征 = "、．.，,）)：:"
            .Str_图表编号纠错分隔符 = "-－—–‐.．·"
            .Str_字母符号 = 字母
            .Str_字母数字符号 = 字母 & 数字
            .Str_字母数字和中文符号 = 字母 & 数字 & 中文符号
            .Str_数字和中文符号 = 数字 & 中文符号
            .Str_圈和罗马数字 = "①②③④⑤⑥⑦⑧⑨⑩⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩⅪⅫⅰⅱⅲⅳⅴⅵⅶⅷⅸⅹⅺⅻ"
            .Str_数学运算符号 = "+-×÷=＝≠≈<>≤≥±∑∏√∞%％*/^～~"
            .Str_常用单位符号 = "℃℉°′″‰％%㎡㎥㎜㎝㎞㎏㎎Ωμ"
            .Str_TFAKNC = "TFAKNC"
            .Str_核心算法筛选符号 = "、．.，,：:；;）)"
            ' Word's wildcard characters; 替换特定加密字符并返回原字符串 takes ! from 0, [ from 20 and ] from 21.
            .Str_核心查找通配符 = "!?*@<>(){},-\^#$&~|%[]"
            .Str_歧义中文量词 = "年月日时天周岁代"
            .Str_常用中文量词 = "个条项款章节篇部份件名位次种类期批台套根张本册页层级"
            .Str_全部中文量词 = .Str_常用中文量词 & .Str_歧义中文量词 & "元角分米吨斤两升只头匹辆架艘座栋间户人把支枚颗粒片块段句首"
        End With
        With C_R3
            .Str_第 = "第"
            .Str_表 = "表"
            .Str_图 = "图"
            .Str_图表备注例示附录前序引摘关说目参作资数 = "图表备注例示附录前序引摘关说目参作资数"
            .Str_TFAKNC = .Str_图表备注例示附录前序引摘关说目参作资数
        End With
    End Sub

End Class
