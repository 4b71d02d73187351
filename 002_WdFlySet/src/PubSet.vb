''' <summary>
''' Runs a fixed series of Visual Basic Like pattern matches, each overwriting the same local
''' Boolean, so the results can only be seen by stepping through in a debugger; nothing is returned.
''' </summary>
Module PubSet
    Public Sub Like用法测试()
        Dim a As Boolean

        ' "*" matches zero or more characters, so any string that starts and ends with "a"
        ' matches.
        a = "aBBBa" Like "a*a"

        a = "F" Like "[A-Z]" ' True.
        a = "F" Like "[!A-Z]" ' False.
        a = "a2a" Like "a#a" ' True.
        ' Traced: "a" matches a, "M" falls in L-P, "5" is a digit for #, and "b" lies outside c-e,
        ' so this is True.
        a = "aM5b" Like "a[L-P]#[!c-e]"
        a = "BAT123khg" Like "B?T*" ' True.
        a = "CAT123khg" Like "B?T*" ' False.
        a = "?" Like "?"
        a = "?" Like "*"
        ' Inside brackets, "?", "*", "#" and "[" stand for themselves rather than acting as
        ' wildcards.
        a = "?" Like "[?]"
        a = "?" Like "[!#]"
        a = "?" Like "[]"
        a = "?" Like "[!]"
        a = "?" Like "[#]"
        a = "?" Like "[[]"
        a = "?" Like "[[]]"
        a = "*" Like "[?]"
        a = "*" Like "[!]"
        a = "*" Like "[*]"
        a = "*" Like "*"
        a = "*" Like "[!*]"
        a = "*" Like "[*!]"
        a = "*" Like "[]"
        a = "*" Like "[#]"
        a = "*" Like "[[]"
        a = "*" Like "[[]]"
        a = "#" Like "#"
        a = "#" Like "[#]"
        a = "#" Like "[#!]"
        a = "#" Like "[!#]"
        a = "#" Like "[0-9]"
        a = "!" Like "!"
        a = "!" Like "[!]"
        a = "!" Like "[#!]"
        a = "!" Like "[!#]"
        a = "!" Like "[!0-9]"
        a = "!" Like "[0-9]"
        a = "!" Like "[!a-z]"
        a = "!" Like "[a-z!]"

        ' A hyphen placed first or last in a bracket list is a literal hyphen, not a range.
        a = "-" Like "[-]"
        a = "-" Like "[A-Z]"
        a = "-" Like "[A-Z-]"
        a = "-" Like "[!-]"
        a = "[" Like "[[]"
        a = "[" Like "[[]]"
        a = "[" Like "[\[]]"
        a = "[" Like "[\[]"

        a = "[" Like "[][]"
        a = "[" Like "[[][]]"
        a = "[" Like "[!][]"
        a = "[" Like "[!]]"
        a = "[" Like "[!)]"
        a = "[" Like "[!#]"
        a = "[" Like "[!0-9]"
        a = "[]" Like "[[]]"
        ' A bracket list matches exactly one character, so a three-character string fails.
        a = "abc" Like "[a-z]"
        a = "abc" Like "[[a-z]]"
        a = "abc" Like "[A-Z]"
        a = ".．" Like "[..]"
        ' Like has no quantifiers, so "@" and "{1,}" are compared as literal characters and
        ' neither pattern matches.
        a = "．．" Like "[．]@"
        a = "．．" Like "[．]{1,}"
    End Sub
    Private Sub test()

    End Sub
End Module
