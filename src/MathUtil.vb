' Shared numeric helpers for text handling: lookup tables that turn single number tokens (digits,
' English words, ordinals, Roman numerals) into digit strings and back, a sentence pass that folds
' spaced two-word numbers into digits, random pickers and a shuffler built on Rnd, an insertion
' sort, and number formatters that pick precision by magnitude. Option Compare Text makes every =
' string test below case-insensitive, so the lookup tables match "Twenty-One", "xiv" or "1ST"
' alike. ConvertASR turns spaced pairs such as "twenty one" into "21" inside a sentence, while
' extNum reads one token at a time, hyphenated forms included. The random helpers reseed with
' Randomize and draw indexes as Int(n * Rnd()), which lands in 0 to n - 1 because Rnd returns
' values in [0, 1). RandNewResp4 compares candidates with the earlier responses held in BI, and
' it, StrCount, ArrayListShuffle and SortInt stop their loops early once an MI counter passes
' MI.Max; these methods only ever increase those counters.
Option Compare Text
Option Explicit On

''' <summary>
''' Has only Shared members and no fields, so callers use it as MathUtil.Name; the outside state it
''' touches is the Rnd generator, the BI response values and the MI counters.
''' </summary>
Public Class MathUtil

    ''' <summary>
    ''' Maps one token to its value as a digit string, or "" when the token is not recognized.
    ''' Numeric tokens pass through as written after trimming; everything else is compared against
    ''' fixed tables: English cardinals and ordinals 0 to 100, Roman numerals 2 to 100 and 1900 to
    ''' 2030, and digit-plus-suffix ordinals 1st to 100th. Callers must treat "" as "not a number",
    ''' because "0" is a real result for "zero" and "zeroth".
    ''' </summary>
    Public Shared Function extNum(ByVal Word As String) As String

        ' Stays "" unless a table entry matches, which is how callers detect an unknown token;
        ' blank input also ends here, since it is neither numeric nor equal to any key.
        Dim returnVal As String = ""

        ' Trimming first lets " seven " match "seven"; inner spaces are kept, so "twenty one"
        ' matches no key here.
        Word = Trim(Word)

        ' IsNumeric accepts forms such as "42", "-3" and "2.5", and the trimmed text is returned
        ' unchanged rather than normalized, so " 007 " gives "007". Suffixed forms like "3rd" fail
        ' this test and fall through to the tables.
        If IsNumeric(Word) Then
            returnVal = Word
        Else

            ' Each entry is a separate If, not ElseIf, so every comparison runs even after a hit.
            ' No two keys are equal under text comparison, so at most one assignment fires and the
            ' order of lines does not matter; a new key equal to an existing one would let the
            ' later line win. Case is ignored through Option Compare Text, so "Zero" and "ZERO"
            ' both give "0".
            If Word = "zero" Then returnVal = "0"
            If Word = "one" Then returnVal = "1"
            If Word = "two" Then returnVal = "2"
            If Word = "three" Then returnVal = "3"
            If Word = "four" Then returnVal = "4"
            If Word = "five" Then returnVal = "5"
            If Word = "six" Then returnVal = "6"
            If Word = "seven" Then returnVal = "7"
            If Word = "eight" Then returnVal = "8"
            If Word = "nine" Then returnVal = "9"
            If Word = "ten" Then returnVal = "10"
            If Word = "eleven" Then returnVal = "11"
            If Word = "twelve" Then returnVal = "12"
            If Word = "thirteen" Then returnVal = "13"

            If Word = "fourteen" Then returnVal = "14"
            ' Variant spellings are extra keys mapping to the same value; the same pattern repeats
            ' for forty/fourty and ninety/ninty in the cardinal, compound and ordinal tables.
            If Word = "forteen" Then returnVal = "14"

            If Word = "fifteen" Then returnVal = "15"
            If Word = "sixteen" Then returnVal = "16"
            If Word = "seventeen" Then returnVal = "17"
            If Word = "eighteen" Then returnVal = "18"
            If Word = "nineteen" Then returnVal = "19"
            If Word = "twenty" Then returnVal = "20"
            If Word = "thirty" Then returnVal = "30"

            If Word = "forty" Then returnVal = "40"
            If Word = "fourty" Then returnVal = "40"

            If Word = "fifty" Then returnVal = "50"
            If Word = "sixty" Then returnVal = "60"
            If Word = "seventy" Then returnVal = "70"
            If Word = "eighty" Then returnVal = "80"

            If Word = "ninety" Then returnVal = "90"
            If Word = "ninty" Then returnVal = "90"

            ' ====================================================
            If Word = "hundred" Then returnVal = "100"

            ' Compounds are recognized only in hyphenated form, and the multiples of ten are
            ' separate keys above. "hundred" alone gives 100, while "one hundred" is two tokens
            ' and matches nothing. Spaced pairs inside a sentence are turned into digits by
            ' ConvertASR instead.
            If Word = "twenty-one" Then returnVal = "21"
            If Word = "twenty-two" Then returnVal = "22"
            If Word = "twenty-three" Then returnVal = "23"
            If Word = "twenty-four" Then returnVal = "24"
            If Word = "twenty-five" Then returnVal = "25"
            If Word = "twenty-six" Then returnVal = "26"
            If Word = "twenty-seven" Then returnVal = "27"
            If Word = "twenty-eight" Then returnVal = "28"
            If Word = "twenty-nine" Then returnVal = "29"

            If Word = "thirty-one" Then returnVal = "31"
            If Word = "thirty-two" Then returnVal = "32"
            If Word = "thirty-three" Then returnVal = "33"
            If Word = "thirty-four" Then returnVal = "34"
            If Word = "thirty-five" Then returnVal = "35"
            If Word = "thirty-six" Then returnVal = "36"
            If Word = "thirty-seven" Then returnVal = "37"
            If Word = "thirty-eight" Then returnVal = "38"
            If Word = "thirty-nine" Then returnVal = "39"

            If Word = "forty-one" Then returnVal = "41"
            If Word = "forty-two" Then returnVal = "42"
            If Word = "forty-three" Then returnVal = "43"
            If Word = "forty-four" Then returnVal = "44"
            If Word = "forty-five" Then returnVal = "45"
            If Word = "forty-six" Then returnVal = "46"
            If Word = "forty-seven" Then returnVal = "47"
            If Word = "forty-eight" Then returnVal = "48"
            If Word = "forty-nine" Then returnVal = "49"

            ' The fourty- block repeats the forty- block under the variant spelling, so both
            ' spellings give 41 to 49.
            If Word = "fourty-one" Then returnVal = "41"
            If Word = "fourty-two" Then returnVal = "42"
            If Word = "fourty-three" Then returnVal = "43"
            If Word = "fourty-four" Then returnVal = "44"
            If Word = "fourty-five" Then returnVal = "45"
            If Word = "fourty-six" Then returnVal = "46"
            If Word = "fourty-seven" Then returnVal = "47"
            If Word = "fourty-eight" Then returnVal = "48"
            If Word = "fourty-nine" Then returnVal = "49"

            If Word = "fifty-one" Then returnVal = "51"
            If Word = "fifty-two" Then returnVal = "52"
            If Word = "fifty-three" Then returnVal = "53"
            If Word = "fifty-four" Then returnVal = "54"
            If Word = "fifty-five" Then returnVal = "55"
            If Word = "fifty-six" Then returnVal = "56"
            If Word = "fifty-seven" Then returnVal = "57"
            If Word = "fifty-eight" Then returnVal = "58"
            If Word = "fifty-nine" Then returnVal = "59"

            If Word = "sixty-one" Then returnVal = "61"
            If Word = "sixty-two" Then returnVal = "62"
            If Word = "sixty-three" Then returnVal = "63"
            If Word = "sixty-four" Then returnVal = "64"
            If Word = "sixty-five" Then returnVal = "65"
            If Word = "sixty-six" Then returnVal = "66"
            If Word = "sixty-seven" Then returnVal = "67"
            If Word = "sixty-eight" Then returnVal = "68"
            If Word = "sixty-nine" Then returnVal = "69"

            If Word = "seventy-one" Then returnVal = "71"
            If Word = "seventy-two" Then returnVal = "72"
            If Word = "seventy-three" Then returnVal = "73"
            If Word = "seventy-four" Then returnVal = "74"
            If Word = "seventy-five" Then returnVal = "75"
            If Word = "seventy-six" Then returnVal = "76"
            If Word = "seventy-seven" Then returnVal = "77"
            If Word = "seventy-eight" Then returnVal = "78"
            If Word = "seventy-nine" Then returnVal = "79"

            If Word = "eighty-one" Then returnVal = "81"
            If Word = "eighty-two" Then returnVal = "82"
            If Word = "eighty-three" Then returnVal = "83"
            If Word = "eighty-four" Then returnVal = "84"
            If Word = "eighty-five" Then returnVal = "85"
            If Word = "eighty-six" Then returnVal = "86"
            If Word = "eighty-seven" Then returnVal = "87"
            If Word = "eighty-eight" Then returnVal = "88"
            If Word = "eighty-nine" Then returnVal = "89"

            If Word = "ninety-one" Then returnVal = "91"
            If Word = "ninety-two" Then returnVal = "92"
            If Word = "ninety-three" Then returnVal = "93"
            If Word = "ninety-four" Then returnVal = "94"
            If Word = "ninety-five" Then returnVal = "95"
            If Word = "ninety-six" Then returnVal = "96"
            If Word = "ninety-seven" Then returnVal = "97"
            If Word = "ninety-eight" Then returnVal = "98"
            If Word = "ninety-nine" Then returnVal = "99"


            If Word = "ninty-one" Then returnVal = "91"
            If Word = "ninty-two" Then returnVal = "92"
            If Word = "ninty-three" Then returnVal = "93"
            If Word = "ninty-four" Then returnVal = "94"
            If Word = "ninty-five" Then returnVal = "95"
            If Word = "ninty-six" Then returnVal = "96"
            If Word = "ninty-seven" Then returnVal = "97"
            If Word = "ninty-eight" Then returnVal = "98"
            If Word = "ninty-nine" Then returnVal = "99"


            ' ============== Roman ===============
            ' Not much work in Roman
            If Word = "II" Then returnVal = "2"
            ' Roman keys start at II, so a lone "I" returns "" here even though cRoman(1) yields
            ' "I"; round trips through cRoman and this function hold for 2 to 100 and 1900 to
            ' 2030. Text comparison also lets lowercase "iv" or "xlii" match.
            If Word = "III" Then returnVal = "3"
            If Word = "IV" Then returnVal = "4"
            ' Single-letter keys such as V, X, L and C also match the lowercase letters, so a
            ' token "c" gives "100", "x" gives "10" and "v" gives "5"; callers that feed ordinary
            ' words through here will see these values.
            If Word = "V" Then returnVal = "5"
            If Word = "VI" Then returnVal = "6"
            If Word = "VII" Then returnVal = "7"
            If Word = "VIII" Then returnVal = "8"
            If Word = "IX" Then returnVal = "9"
            If Word = "X" Then returnVal = "10"
            If Word = "XI" Then returnVal = "11"
            If Word = "XII" Then returnVal = "12"
            If Word = "XIII" Then returnVal = "13"
            If Word = "XIV" Then returnVal = "14"
            If Word = "XV" Then returnVal = "15"
            If Word = "XVI" Then returnVal = "16"
            If Word = "XVII" Then returnVal = "17"
            If Word = "XVIII" Then returnVal = "18"
            If Word = "XIX" Then returnVal = "19"
            If Word = "XX" Then returnVal = "20"

            If Word = "XXI" Then returnVal = "21"
            If Word = "XXII" Then returnVal = "22"
            If Word = "XXIII" Then returnVal = "23"
            If Word = "XXIV" Then returnVal = "24"
            If Word = "XXV" Then returnVal = "25"
            If Word = "XXVI" Then returnVal = "26"
            If Word = "XXVII" Then returnVal = "27"
            If Word = "XXVIII" Then returnVal = "28"
            If Word = "XXIX" Then returnVal = "29"

            If Word = "XXX" Then returnVal = "30"
            If Word = "XXXI" Then returnVal = "31"
            If Word = "XXXII" Then returnVal = "32"
            If Word = "XXXIII" Then returnVal = "33"
            If Word = "XXXIV" Then returnVal = "34"
            If Word = "XXXV" Then returnVal = "35"
            If Word = "XXXVI" Then returnVal = "36"
            If Word = "XXXVII" Then returnVal = "37"
            If Word = "XXXVIII" Then returnVal = "38"
            If Word = "XXXIX" Then returnVal = "39"
            If Word = "XL" Then returnVal = "40"

            If Word = "XLI" Then returnVal = "41"
            If Word = "XLII" Then returnVal = "42"
            If Word = "XLIII" Then returnVal = "43"
            If Word = "XLIV" Then returnVal = "44"
            If Word = "XLV" Then returnVal = "45"
            If Word = "XLVI" Then returnVal = "46"
            If Word = "XLVII" Then returnVal = "47"
            If Word = "XLVIII" Then returnVal = "48"
            If Word = "XLIX" Then returnVal = "49"
            If Word = "L" Then returnVal = "50"

            If Word = "LI" Then returnVal = "51"
            If Word = "LII" Then returnVal = "52"
            If Word = "LIII" Then returnVal = "53"
            If Word = "LIV" Then returnVal = "54"
            If Word = "LV" Then returnVal = "55"
            If Word = "LVI" Then returnVal = "56"
            If Word = "LVII" Then returnVal = "57"
            If Word = "LVIII" Then returnVal = "58"
            If Word = "LIX" Then returnVal = "59"
            If Word = "LX" Then returnVal = "60"

            If Word = "LXI" Then returnVal = "61"
            If Word = "LXII" Then returnVal = "62"
            If Word = "LXIII" Then returnVal = "63"
            If Word = "LXIV" Then returnVal = "64"
            If Word = "LXV" Then returnVal = "65"
            If Word = "LXVI" Then returnVal = "66"
            If Word = "LXVII" Then returnVal = "67"
            If Word = "LXVIII" Then returnVal = "68"
            If Word = "LXIX" Then returnVal = "69"
            If Word = "LXX" Then returnVal = "70"

            If Word = "LXXI" Then returnVal = "71"
            If Word = "LXXII" Then returnVal = "72"
            If Word = "LXXIII" Then returnVal = "73"
            If Word = "LXXIV" Then returnVal = "74"
            If Word = "LXXV" Then returnVal = "75"
            If Word = "LXXVI" Then returnVal = "76"
            If Word = "LXXVII" Then returnVal = "77"
            If Word = "LXXVIII" Then returnVal = "78"
            If Word = "LXXIX" Then returnVal = "79"
            If Word = "LXXX" Then returnVal = "80"

            If Word = "LXXXI" Then returnVal = "81"
            If Word = "LXXXII" Then returnVal = "82"
            If Word = "LXXXIII" Then returnVal = "83"
            If Word = "LXXXIV" Then returnVal = "84"
            If Word = "LXXXV" Then returnVal = "85"
            If Word = "LXXXVI" Then returnVal = "86"
            If Word = "LXXXVII" Then returnVal = "87"
            If Word = "LXXXVIII" Then returnVal = "88"
            If Word = "LXXXIX" Then returnVal = "89"
            If Word = "XC" Then returnVal = "90"

            If Word = "XCI" Then returnVal = "91"
            If Word = "XCII" Then returnVal = "92"
            If Word = "XCIII" Then returnVal = "93"
            If Word = "XCIV" Then returnVal = "94"
            If Word = "XCV" Then returnVal = "95"
            If Word = "XCVI" Then returnVal = "96"
            If Word = "XCVII" Then returnVal = "97"
            If Word = "XCVIII" Then returnVal = "98"
            If Word = "XCIX" Then returnVal = "99"
            If Word = "C" Then returnVal = "100"

            ' After 100 only the years 1900 through 2030 are listed, each in MCM or MM form; other
            ' numerals such as "CC" or "MDCCC" match nothing and return "".
            If Word = "MCM" Then returnVal = "1900"
            If Word = "MCMI" Then returnVal = "1901"
            If Word = "MCMII" Then returnVal = "1902"
            If Word = "MCMIII" Then returnVal = "1903"
            If Word = "MCMIV" Then returnVal = "1904"
            If Word = "MCMV" Then returnVal = "1905"
            If Word = "MCMVI" Then returnVal = "1906"
            If Word = "MCMVII" Then returnVal = "1907"
            If Word = "MCMVIII" Then returnVal = "1908"
            If Word = "MCMIX" Then returnVal = "1909"
            If Word = "MCMX" Then returnVal = "1910"

            If Word = "MCMXI" Then returnVal = "1911"
            If Word = "MCMXII" Then returnVal = "1912"
            If Word = "MCMXIII" Then returnVal = "1913"
            If Word = "MCMXIV" Then returnVal = "1914"
            If Word = "MCMXV" Then returnVal = "1915"
            If Word = "MCMXVI" Then returnVal = "1916"
            If Word = "MCMXVII" Then returnVal = "1917"
            If Word = "MCMXVIII" Then returnVal = "1918"
            If Word = "MCMXIX" Then returnVal = "1919"
            If Word = "MCMXX" Then returnVal = "1920"
            If Word = "MCMXXI" Then returnVal = "1921"
            If Word = "MCMXXII" Then returnVal = "1922"
            If Word = "MCMXXIII" Then returnVal = "1923"
            If Word = "MCMXXIV" Then returnVal = "1924"
            If Word = "MCMXXV" Then returnVal = "1925"
            If Word = "MCMXXVI" Then returnVal = "1926"
            If Word = "MCMXXVII" Then returnVal = "1927"
            If Word = "MCMXXVIII" Then returnVal = "1928"
            If Word = "MCMXXIX" Then returnVal = "1929"
            If Word = "MCMXXX" Then returnVal = "1930"
            If Word = "MCMXXXI" Then returnVal = "1931"
            If Word = "MCMXXXII" Then returnVal = "1932"
            If Word = "MCMXXXIII" Then returnVal = "1933"
            If Word = "MCMXXXIV" Then returnVal = "1934"
            If Word = "MCMXXXV" Then returnVal = "1935"
            If Word = "MCMXXXVI" Then returnVal = "1936"
            If Word = "MCMXXXVII" Then returnVal = "1937"
            If Word = "MCMXXXVIII" Then returnVal = "1938"
            If Word = "MCMXXXIX" Then returnVal = "1939"
            If Word = "MCMXL" Then returnVal = "1940"
            If Word = "MCMXLI" Then returnVal = "1941"
            If Word = "MCMXLII" Then returnVal = "1942"
            If Word = "MCMXLIII" Then returnVal = "1943"
            If Word = "MCMXLIV" Then returnVal = "1944"
            If Word = "MCMXLV" Then returnVal = "1945"
            If Word = "MCMXLVI" Then returnVal = "1946"
            If Word = "MCMXLVII" Then returnVal = "1947"
            If Word = "MCMXLVIII" Then returnVal = "1948"
            If Word = "MCMXLIX" Then returnVal = "1949"
            If Word = "MCML" Then returnVal = "1950"
            If Word = "MCMLI" Then returnVal = "1951"
            If Word = "MCMLII" Then returnVal = "1952"
            If Word = "MCMLIII" Then returnVal = "1953"
            If Word = "MCMLIV" Then returnVal = "1954"
            If Word = "MCMLV" Then returnVal = "1955"
            If Word = "MCMLVI" Then returnVal = "1956"
            If Word = "MCMLVII" Then returnVal = "1957"
            If Word = "MCMLVIII" Then returnVal = "1958"
            If Word = "MCMLIX" Then returnVal = "1959"
            If Word = "MCMLX" Then returnVal = "1960"
            If Word = "MCMLXI" Then returnVal = "1961"
            If Word = "MCMLXII" Then returnVal = "1962"
            If Word = "MCMLXIII" Then returnVal = "1963"
            If Word = "MCMLXIV" Then returnVal = "1964"
            If Word = "MCMLXV" Then returnVal = "1965"
            If Word = "MCMLXVI" Then returnVal = "1966"
            If Word = "MCMLXVII" Then returnVal = "1967"
            If Word = "MCMLXVIII" Then returnVal = "1968"
            If Word = "MCMLXIX" Then returnVal = "1969"
            If Word = "MCMLXX" Then returnVal = "1970"

            If Word = "MCMLXXI" Then returnVal = "1971"
            If Word = "MCMLXXII" Then returnVal = "1972"
            If Word = "MCMLXXIII" Then returnVal = "1973"
            If Word = "MCMLXXIV" Then returnVal = "1974"
            If Word = "MCMLXXV" Then returnVal = "1975"
            If Word = "MCMLXXVI" Then returnVal = "1976"
            If Word = "MCMLXXVII" Then returnVal = "1977"
            If Word = "MCMLXXVIII" Then returnVal = "1978"
            If Word = "MCMLXXIX" Then returnVal = "1979"
            If Word = "MCMLXXX" Then returnVal = "1980"

            If Word = "MCMLXXXI" Then returnVal = "1981"
            If Word = "MCMLXXXII" Then returnVal = "1982"
            If Word = "MCMLXXXIII" Then returnVal = "1983"
            If Word = "MCMLXXXIV" Then returnVal = "1984"
            If Word = "MCMLXXXV" Then returnVal = "1985"
            If Word = "MCMLXXXVI" Then returnVal = "1986"
            If Word = "MCMLXXXVII" Then returnVal = "1987"
            If Word = "MCMLXXXVIII" Then returnVal = "1988"
            If Word = "MCMLXXXIX" Then returnVal = "1989"
            If Word = "MCMXC" Then returnVal = "1990"

            If Word = "MCMXCI" Then returnVal = "1991"
            If Word = "MCMXCII" Then returnVal = "1992"
            If Word = "MCMXCIII" Then returnVal = "1993"
            If Word = "MCMXCIV" Then returnVal = "1994"
            If Word = "MCMXCV" Then returnVal = "1995"
            If Word = "MCMXCVI" Then returnVal = "1996"
            If Word = "MCMXCVII" Then returnVal = "1997"
            If Word = "MCMXCVIII" Then returnVal = "1998"
            If Word = "MCMXCIX" Then returnVal = "1999"
            If Word = "MM" Then returnVal = "2000"

            If Word = "MMI" Then returnVal = "2001"
            If Word = "MMII" Then returnVal = "2002"
            If Word = "MMIII" Then returnVal = "2003"
            If Word = "MMIV" Then returnVal = "2004"
            If Word = "MMV" Then returnVal = "2005"
            If Word = "MMVI" Then returnVal = "2006"
            If Word = "MMVII" Then returnVal = "2007"
            If Word = "MMVIII" Then returnVal = "2008"
            If Word = "MMIX" Then returnVal = "2009"
            If Word = "MMX" Then returnVal = "2010"

            If Word = "MMXI" Then returnVal = "2011"
            If Word = "MMXII" Then returnVal = "2012"
            If Word = "MMXIII" Then returnVal = "2013"
            If Word = "MMXIV" Then returnVal = "2014"
            If Word = "MMXV" Then returnVal = "2015"
            If Word = "MMXVI" Then returnVal = "2016"
            If Word = "MMXVII" Then returnVal = "2017"
            If Word = "MMXVIII" Then returnVal = "2018"
            If Word = "MMXIX" Then returnVal = "2019"
            If Word = "MMXX" Then returnVal = "2020"

            If Word = "MMXXI" Then returnVal = "2021"
            If Word = "MMXXII" Then returnVal = "2022"
            If Word = "MMXXIII" Then returnVal = "2023"
            If Word = "MMXXIV" Then returnVal = "2024"
            If Word = "MMXXV" Then returnVal = "2025"
            If Word = "MMXXVI" Then returnVal = "2026"
            If Word = "MMXXVII" Then returnVal = "2027"
            If Word = "MMXXVIII" Then returnVal = "2028"
            If Word = "MMXXIX" Then returnVal = "2029"
            If Word = "MMXXX" Then returnVal = "2030"


            ' ================================
            If Word = "zeroeth" Then returnVal = "0"
            ' Spelled ordinals map to their cardinal value; both "zeroeth" and "zeroth" give "0",
            ' and compound ordinals again need hyphens, so "forty-second" gives "42" but "forty
            ' second" gives "".
            If Word = "zeroth" Then returnVal = "0"
            If Word = "first" Then returnVal = "1"
            If Word = "second" Then returnVal = "2"
            If Word = "third" Then returnVal = "3"
            If Word = "fourth" Then returnVal = "4"
            If Word = "fifth" Then returnVal = "5"
            If Word = "sixth" Then returnVal = "6"
            If Word = "seventh" Then returnVal = "7"
            If Word = "eighth" Then returnVal = "8"
            If Word = "ninth" Then returnVal = "9"
            If Word = "tenth" Then returnVal = "10"
            If Word = "eleventh" Then returnVal = "11"
            If Word = "twelfth" Then returnVal = "12"
            If Word = "thirteenth" Then returnVal = "13"

            If Word = "fourteenth" Then returnVal = "14"
            If Word = "forteenth" Then returnVal = "14"

            If Word = "fifteenth" Then returnVal = "15"
            If Word = "sixteenth" Then returnVal = "16"
            If Word = "seventeenth" Then returnVal = "17"
            If Word = "eighteenth" Then returnVal = "18"
            If Word = "nineteenth" Then returnVal = "19"
            If Word = "twentieth" Then returnVal = "20"

            If Word = "thirtieth" Then returnVal = "30"

            If Word = "fortieth" Then returnVal = "40"
            If Word = "fourtieth" Then returnVal = "40"

            If Word = "fiftieth" Then returnVal = "50"
            If Word = "sixtieth" Then returnVal = "60"
            If Word = "seventieth" Then returnVal = "70"
            If Word = "eightieth" Then returnVal = "80"

            If Word = "ninetieth" Then returnVal = "90"
            If Word = "nintieth" Then returnVal = "90"

            ' ====================================================
            If Word = "hundredth" Then returnVal = "100"

            If Word = "twenty-first" Then returnVal = "21"
            If Word = "twenty-second" Then returnVal = "22"
            If Word = "twenty-third" Then returnVal = "23"
            If Word = "twenty-fourth" Then returnVal = "24"
            If Word = "twenty-fifth" Then returnVal = "25"
            If Word = "twenty-sixth" Then returnVal = "26"
            If Word = "twenty-seventh" Then returnVal = "27"
            If Word = "twenty-eighth" Then returnVal = "28"
            If Word = "twenty-ninth" Then returnVal = "29"

            If Word = "thirty-first" Then returnVal = "31"
            If Word = "thirty-second" Then returnVal = "32"
            If Word = "thirty-third" Then returnVal = "33"
            If Word = "thirty-fourth" Then returnVal = "34"
            If Word = "thirty-fifth" Then returnVal = "35"
            If Word = "thirty-sixth" Then returnVal = "36"
            If Word = "thirty-seventh" Then returnVal = "37"
            If Word = "thirty-eighth" Then returnVal = "38"
            If Word = "thirty-ninth" Then returnVal = "39"

            If Word = "forty-first" Then returnVal = "41"
            If Word = "forty-second" Then returnVal = "42"
            If Word = "forty-third" Then returnVal = "43"
            If Word = "forty-fourth" Then returnVal = "44"
            If Word = "forty-fifth" Then returnVal = "45"
            If Word = "forty-sixth" Then returnVal = "46"
            If Word = "forty-seventh" Then returnVal = "47"
            If Word = "forty-eighth" Then returnVal = "48"
            If Word = "forty-ninth" Then returnVal = "49"

            If Word = "fourty-first" Then returnVal = "41"
            If Word = "fourty-second" Then returnVal = "42"
            If Word = "fourty-third" Then returnVal = "43"
            If Word = "fourty-fourth" Then returnVal = "44"
            If Word = "fourty-fifth" Then returnVal = "45"
            If Word = "fourty-sixth" Then returnVal = "46"
            If Word = "fourty-seventh" Then returnVal = "47"
            If Word = "fourty-eighth" Then returnVal = "48"
            If Word = "fourty-ninth" Then returnVal = "49"

            If Word = "fifty-first" Then returnVal = "51"
            If Word = "fifty-second" Then returnVal = "52"
            If Word = "fifty-third" Then returnVal = "53"
            If Word = "fifty-fourth" Then returnVal = "54"
            If Word = "fifty-fifth" Then returnVal = "55"
            If Word = "fifty-sixth" Then returnVal = "56"
            If Word = "fifty-seventh" Then returnVal = "57"
            If Word = "fifty-eighth" Then returnVal = "58"
            If Word = "fifty-ninth" Then returnVal = "59"

            If Word = "sixty-first" Then returnVal = "61"
            If Word = "sixty-second" Then returnVal = "62"
            If Word = "sixty-third" Then returnVal = "63"
            If Word = "sixty-fourth" Then returnVal = "64"
            If Word = "sixty-fifth" Then returnVal = "65"
            If Word = "sixty-sixth" Then returnVal = "66"
            If Word = "sixty-seventh" Then returnVal = "67"
            If Word = "sixty-eighth" Then returnVal = "68"
            If Word = "sixty-ninth" Then returnVal = "69"

            If Word = "seventy-first" Then returnVal = "71"
            If Word = "seventy-second" Then returnVal = "72"
            If Word = "seventy-third" Then returnVal = "73"
            If Word = "seventy-fourth" Then returnVal = "74"
            If Word = "seventy-fifth" Then returnVal = "75"
            If Word = "seventy-sixth" Then returnVal = "76"
            If Word = "seventy-seventh" Then returnVal = "77"
            If Word = "seventy-eighth" Then returnVal = "78"
            If Word = "seventy-ninth" Then returnVal = "79"

            If Word = "eighty-first" Then returnVal = "81"
            If Word = "eighty-second" Then returnVal = "82"
            If Word = "eighty-third" Then returnVal = "83"
            If Word = "eighty-fourth" Then returnVal = "84"
            If Word = "eighty-fifth" Then returnVal = "85"
            If Word = "eighty-sixth" Then returnVal = "86"
            If Word = "eighty-seventh" Then returnVal = "87"
            If Word = "eighty-eighth" Then returnVal = "88"
            If Word = "eighty-ninth" Then returnVal = "89"

            If Word = "ninety-first" Then returnVal = "91"
            If Word = "ninety-second" Then returnVal = "92"
            If Word = "ninety-third" Then returnVal = "93"
            If Word = "ninety-fourth" Then returnVal = "94"
            If Word = "ninety-fifth" Then returnVal = "95"
            If Word = "ninety-sixth" Then returnVal = "96"
            If Word = "ninety-seventh" Then returnVal = "97"
            If Word = "ninety-eighth" Then returnVal = "98"
            If Word = "ninety-ninth" Then returnVal = "99"


            If Word = "ninty-first" Then returnVal = "91"
            If Word = "ninty-second" Then returnVal = "92"
            If Word = "ninty-third" Then returnVal = "93"
            If Word = "ninty-fourth" Then returnVal = "94"
            If Word = "ninty-fifth" Then returnVal = "95"
            If Word = "ninty-sixth" Then returnVal = "96"
            If Word = "ninty-seventh" Then returnVal = "97"
            If Word = "ninty-eighth" Then returnVal = "98"
            If Word = "ninty-ninth" Then returnVal = "99"

            ' ===================
            If Word = "1st" Then returnVal = "1"
            ' Digit ordinals are listed one by one rather than parsed, so only the usual suffix
            ' for each number up to 100 matches: "21st" gives "21", while "21th" or "101st" give
            ' "". Text comparison lets "2ND" match as well.
            If Word = "2nd" Then returnVal = "2"
            If Word = "3rd" Then returnVal = "3"
            If Word = "4th" Then returnVal = "4"
            If Word = "5th" Then returnVal = "5"
            If Word = "6th" Then returnVal = "6"
            If Word = "7th" Then returnVal = "7"
            If Word = "8th" Then returnVal = "8"
            If Word = "9th" Then returnVal = "9"
            If Word = "10th" Then returnVal = "10"
            If Word = "11th" Then returnVal = "11"
            If Word = "12th" Then returnVal = "12"
            If Word = "13th" Then returnVal = "13"
            If Word = "14th" Then returnVal = "14"
            If Word = "15th" Then returnVal = "15"
            If Word = "16th" Then returnVal = "16"
            If Word = "17th" Then returnVal = "17"
            If Word = "18th" Then returnVal = "18"
            If Word = "19th" Then returnVal = "19"
            If Word = "20th" Then returnVal = "20"

            If Word = "21st" Then returnVal = "21"
            If Word = "22nd" Then returnVal = "22"
            If Word = "23rd" Then returnVal = "23"
            If Word = "24th" Then returnVal = "24"
            If Word = "25th" Then returnVal = "25"
            If Word = "26th" Then returnVal = "26"
            If Word = "27th" Then returnVal = "27"
            If Word = "28th" Then returnVal = "28"
            If Word = "29th" Then returnVal = "29"
            If Word = "30th" Then returnVal = "30"

            If Word = "31st" Then returnVal = "31"
            If Word = "32nd" Then returnVal = "32"
            If Word = "33rd" Then returnVal = "33"
            If Word = "34th" Then returnVal = "34"
            If Word = "35th" Then returnVal = "35"
            If Word = "36th" Then returnVal = "36"
            If Word = "37th" Then returnVal = "37"
            If Word = "38th" Then returnVal = "38"
            If Word = "39th" Then returnVal = "39"
            If Word = "40th" Then returnVal = "40"

            If Word = "41st" Then returnVal = "41"
            If Word = "42nd" Then returnVal = "42"
            If Word = "43rd" Then returnVal = "43"
            If Word = "44th" Then returnVal = "44"
            If Word = "45th" Then returnVal = "45"
            If Word = "46th" Then returnVal = "46"
            If Word = "47th" Then returnVal = "47"
            If Word = "48th" Then returnVal = "48"
            If Word = "49th" Then returnVal = "49"
            If Word = "50th" Then returnVal = "50"

            If Word = "51st" Then returnVal = "51"
            If Word = "52nd" Then returnVal = "52"
            If Word = "53rd" Then returnVal = "53"
            If Word = "54th" Then returnVal = "54"
            If Word = "55th" Then returnVal = "55"
            If Word = "56th" Then returnVal = "56"
            If Word = "57th" Then returnVal = "57"
            If Word = "58th" Then returnVal = "58"
            If Word = "59th" Then returnVal = "59"
            If Word = "60th" Then returnVal = "60"

            If Word = "61st" Then returnVal = "61"
            If Word = "62nd" Then returnVal = "62"
            If Word = "63rd" Then returnVal = "63"
            If Word = "64th" Then returnVal = "64"
            If Word = "65th" Then returnVal = "65"
            If Word = "66th" Then returnVal = "66"
            If Word = "67th" Then returnVal = "67"
            If Word = "68th" Then returnVal = "68"
            If Word = "69th" Then returnVal = "69"
            If Word = "70th" Then returnVal = "70"

            If Word = "71st" Then returnVal = "71"
            If Word = "72nd" Then returnVal = "72"
            If Word = "73rd" Then returnVal = "73"
            If Word = "74th" Then returnVal = "74"
            If Word = "75th" Then returnVal = "75"
            If Word = "76th" Then returnVal = "76"
            If Word = "77th" Then returnVal = "77"
            If Word = "78th" Then returnVal = "78"
            If Word = "79th" Then returnVal = "79"
            If Word = "80th" Then returnVal = "80"

            If Word = "81st" Then returnVal = "81"
            If Word = "82nd" Then returnVal = "82"
            If Word = "83rd" Then returnVal = "83"
            If Word = "84th" Then returnVal = "84"
            If Word = "85th" Then returnVal = "85"
            If Word = "86th" Then returnVal = "86"
            If Word = "87th" Then returnVal = "87"
            If Word = "88th" Then returnVal = "88"
            If Word = "89th" Then returnVal = "89"
            If Word = "90th" Then returnVal = "90"

            If Word = "91st" Then returnVal = "91"
            If Word = "92nd" Then returnVal = "92"
            If Word = "93rd" Then returnVal = "93"
            If Word = "94th" Then returnVal = "94"
            If Word = "95th" Then returnVal = "95"
            If Word = "96th" Then returnVal = "96"
            If Word = "97th" Then returnVal = "97"
            If Word = "98th" Then returnVal = "98"
            If Word = "99th" Then returnVal = "99"
            If Word = "100th" Then returnVal = "100"

        End If

        ' Returns the trimmed numeric text or the table value as a String; turning it into a
        ' number is left to the caller.
        Return returnVal
    End Function
    ''' <summary>
    ''' Inverse of the Roman tables in extNum: returns the upper-case numeral for 1 to 100 and for
    ''' 1900 to 2030, and "" for every other value, including 0, negatives and 101 to 1899. As in
    ''' extNum each test is an independent If on distinct values, so one assignment or none fires.
    ''' </summary>
    Public Shared Function cRoman(ByVal Numb As Integer) As String

        ' This default is what callers get for any value outside the two listed ranges, for
        ' example cRoman(150) or cRoman(2031).
        Dim retval As String = ""

        If Numb = 1 Then retval = "I"
        If Numb = 2 Then retval = "II"
        If Numb = 3 Then retval = "III"
        If Numb = 4 Then retval = "IV"
        If Numb = 5 Then retval = "V"
        If Numb = 6 Then retval = "VI"
        If Numb = 7 Then retval = "VII"
        If Numb = 8 Then retval = "VIII"
        If Numb = 9 Then retval = "IX"
        If Numb = 10 Then retval = "X"

        If Numb = 11 Then retval = "XI"
        If Numb = 12 Then retval = "XII"
        If Numb = 13 Then retval = "XIII"
        If Numb = 14 Then retval = "XIV"
        If Numb = 15 Then retval = "XV"
        If Numb = 16 Then retval = "XVI"
        If Numb = 17 Then retval = "XVII"
        If Numb = 18 Then retval = "XVIII"
        If Numb = 19 Then retval = "XIX"
        If Numb = 20 Then retval = "XX"

        If Numb = 21 Then retval = "XXI"
        If Numb = 22 Then retval = "XXII"
        If Numb = 23 Then retval = "XXIII"
        If Numb = 24 Then retval = "XXIV"
        If Numb = 25 Then retval = "XXV"
        If Numb = 26 Then retval = "XXVI"
        If Numb = 27 Then retval = "XXVII"
        If Numb = 28 Then retval = "XXVIII"
        If Numb = 29 Then retval = "XXIX"
        If Numb = 30 Then retval = "XXX"

        If Numb = 31 Then retval = "XXXI"
        If Numb = 32 Then retval = "XXXII"
        If Numb = 33 Then retval = "XXXIII"
        If Numb = 34 Then retval = "XXXIV"
        If Numb = 35 Then retval = "XXXV"
        If Numb = 36 Then retval = "XXXVI"
        If Numb = 37 Then retval = "XXXVII"
        If Numb = 38 Then retval = "XXXVIII"
        If Numb = 39 Then retval = "XXXIX"
        If Numb = 40 Then retval = "XL"

        If Numb = 41 Then retval = "XLI"
        If Numb = 42 Then retval = "XLII"
        If Numb = 43 Then retval = "XLIII"
        If Numb = 44 Then retval = "XLIV"
        If Numb = 45 Then retval = "XLV"
        If Numb = 46 Then retval = "XLVI"
        If Numb = 47 Then retval = "XLVII"
        If Numb = 48 Then retval = "XLVIII"
        If Numb = 49 Then retval = "XLIX"
        If Numb = 50 Then retval = "L"

        If Numb = 51 Then retval = "LI"
        If Numb = 52 Then retval = "LII"
        If Numb = 53 Then retval = "LIII"
        If Numb = 54 Then retval = "LIV"
        If Numb = 55 Then retval = "LV"
        If Numb = 56 Then retval = "LVI"
        If Numb = 57 Then retval = "LVII"
        If Numb = 58 Then retval = "LVIII"
        If Numb = 59 Then retval = "LIX"
        If Numb = 60 Then retval = "LX"

        If Numb = 61 Then retval = "LXI"
        If Numb = 62 Then retval = "LXII"
        If Numb = 63 Then retval = "LXIII"
        If Numb = 64 Then retval = "LXIV"
        If Numb = 65 Then retval = "LXV"
        If Numb = 66 Then retval = "LXVI"
        If Numb = 67 Then retval = "LXVII"
        If Numb = 68 Then retval = "LXVIII"
        If Numb = 69 Then retval = "LXIX"
        If Numb = 70 Then retval = "LXX"

        If Numb = 71 Then retval = "LXXI"
        If Numb = 72 Then retval = "LXXII"
        If Numb = 73 Then retval = "LXXIII"
        If Numb = 74 Then retval = "LXXIV"
        If Numb = 75 Then retval = "LXXV"
        If Numb = 76 Then retval = "LXXVI"
        If Numb = 77 Then retval = "LXXVII"
        If Numb = 78 Then retval = "LXXVIII"
        If Numb = 79 Then retval = "LXXIX"
        If Numb = 80 Then retval = "LXXX"

        If Numb = 81 Then retval = "LXXXI"
        If Numb = 82 Then retval = "LXXXII"
        If Numb = 83 Then retval = "LXXXIII"
        If Numb = 84 Then retval = "LXXXIV"
        If Numb = 85 Then retval = "LXXXV"
        If Numb = 86 Then retval = "LXXXVI"
        If Numb = 87 Then retval = "LXXXVII"
        If Numb = 88 Then retval = "LXXXVIII"
        If Numb = 89 Then retval = "LXXXIX"
        If Numb = 90 Then retval = "XC"

        If Numb = 91 Then retval = "XCI"
        If Numb = 92 Then retval = "XCII"
        If Numb = 93 Then retval = "XCIII"
        If Numb = 94 Then retval = "XCIV"
        If Numb = 95 Then retval = "XCV"
        If Numb = 96 Then retval = "XCVI"
        If Numb = 97 Then retval = "XCVII"
        If Numb = 98 Then retval = "XCVIII"
        If Numb = 99 Then retval = "XCIX"
        If Numb = 100 Then retval = "C"

        ' Each year is the prefix MCM (1900) or MM (2000) followed by the numeral for the last two
        ' digits from the table above, so 1984 is MCM plus LXXXIV.
        If Numb = 1900 Then retval = "MCM"
        If Numb = 1901 Then retval = "MCMI"
        If Numb = 1902 Then retval = "MCMII"
        If Numb = 1903 Then retval = "MCMIII"
        If Numb = 1904 Then retval = "MCMIV"
        If Numb = 1905 Then retval = "MCMV"
        If Numb = 1906 Then retval = "MCMVI"
        If Numb = 1907 Then retval = "MCMVII"
        If Numb = 1908 Then retval = "MCMVIII"
        If Numb = 1909 Then retval = "MCMIX"
        If Numb = 1910 Then retval = "MCMX"

        If Numb = 1911 Then retval = "MCMXI"
        If Numb = 1912 Then retval = "MCMXII"
        If Numb = 1913 Then retval = "MCMXIII"
        If Numb = 1914 Then retval = "MCMXIV"
        If Numb = 1915 Then retval = "MCMXV"
        If Numb = 1916 Then retval = "MCMXVI"
        If Numb = 1917 Then retval = "MCMXVII"
        If Numb = 1918 Then retval = "MCMXVIII"
        If Numb = 1919 Then retval = "MCMXIX"
        If Numb = 1920 Then retval = "MCMXX"
        If Numb = 1921 Then retval = "MCMXXI"
        If Numb = 1922 Then retval = "MCMXXII"
        If Numb = 1923 Then retval = "MCMXXIII"
        If Numb = 1924 Then retval = "MCMXXIV"
        If Numb = 1925 Then retval = "MCMXXV"
        If Numb = 1926 Then retval = "MCMXXVI"
        If Numb = 1927 Then retval = "MCMXXVII"
        If Numb = 1928 Then retval = "MCMXXVIII"
        If Numb = 1929 Then retval = "MCMXXIX"
        If Numb = 1930 Then retval = "MCMXXX"
        If Numb = 1931 Then retval = "MCMXXXI"
        If Numb = 1932 Then retval = "MCMXXXII"
        If Numb = 1933 Then retval = "MCMXXXIII"
        If Numb = 1934 Then retval = "MCMXXXIV"
        If Numb = 1935 Then retval = "MCMXXXV"
        If Numb = 1936 Then retval = "MCMXXXVI"
        If Numb = 1937 Then retval = "MCMXXXVII"
        If Numb = 1938 Then retval = "MCMXXXVIII"
        If Numb = 1939 Then retval = "MCMXXXIX"
        If Numb = 1940 Then retval = "MCMXL"
        If Numb = 1941 Then retval = "MCMXLI"
        If Numb = 1942 Then retval = "MCMXLII"
        If Numb = 1943 Then retval = "MCMXLIII"
        If Numb = 1944 Then retval = "MCMXLIV"
        If Numb = 1945 Then retval = "MCMXLV"
        If Numb = 1946 Then retval = "MCMXLVI"
        If Numb = 1947 Then retval = "MCMXLVII"
        If Numb = 1948 Then retval = "MCMXLVIII"
        If Numb = 1949 Then retval = "MCMXLIX"
        If Numb = 1950 Then retval = "MCML"
        If Numb = 1951 Then retval = "MCMLI"
        If Numb = 1952 Then retval = "MCMLII"
        If Numb = 1953 Then retval = "MCMLIII"
        If Numb = 1954 Then retval = "MCMLIV"
        If Numb = 1955 Then retval = "MCMLV"
        If Numb = 1956 Then retval = "MCMLVI"
        If Numb = 1957 Then retval = "MCMLVII"
        If Numb = 1958 Then retval = "MCMLVIII"
        If Numb = 1959 Then retval = "MCMLIX"
        If Numb = 1960 Then retval = "MCMLX"
        If Numb = 1961 Then retval = "MCMLXI"
        If Numb = 1962 Then retval = "MCMLXII"
        If Numb = 1963 Then retval = "MCMLXIII"
        If Numb = 1964 Then retval = "MCMLXIV"
        If Numb = 1965 Then retval = "MCMLXV"
        If Numb = 1966 Then retval = "MCMLXVI"
        If Numb = 1967 Then retval = "MCMLXVII"
        If Numb = 1968 Then retval = "MCMLXVIII"
        If Numb = 1969 Then retval = "MCMLXIX"
        If Numb = 1970 Then retval = "MCMLXX"

        If Numb = 1971 Then retval = "MCMLXXI"
        If Numb = 1972 Then retval = "MCMLXXII"
        If Numb = 1973 Then retval = "MCMLXXIII"
        If Numb = 1974 Then retval = "MCMLXXIV"
        If Numb = 1975 Then retval = "MCMLXXV"
        If Numb = 1976 Then retval = "MCMLXXVI"
        If Numb = 1977 Then retval = "MCMLXXVII"
        If Numb = 1978 Then retval = "MCMLXXVIII"
        If Numb = 1979 Then retval = "MCMLXXIX"
        If Numb = 1980 Then retval = "MCMLXXX"

        If Numb = 1981 Then retval = "MCMLXXXI"
        If Numb = 1982 Then retval = "MCMLXXXII"
        If Numb = 1983 Then retval = "MCMLXXXIII"
        If Numb = 1984 Then retval = "MCMLXXXIV"
        If Numb = 1985 Then retval = "MCMLXXXV"
        If Numb = 1986 Then retval = "MCMLXXXVI"
        If Numb = 1987 Then retval = "MCMLXXXVII"
        If Numb = 1988 Then retval = "MCMLXXXVIII"
        If Numb = 1989 Then retval = "MCMLXXXIX"
        If Numb = 1990 Then retval = "MCMXC"

        If Numb = 1991 Then retval = "MCMXCI"
        If Numb = 1992 Then retval = "MCMXCII"
        If Numb = 1993 Then retval = "MCMXCIII"
        If Numb = 1994 Then retval = "MCMXCIV"
        If Numb = 1995 Then retval = "MCMXCV"
        If Numb = 1996 Then retval = "MCMXCVI"
        If Numb = 1997 Then retval = "MCMXCVII"
        If Numb = 1998 Then retval = "MCMXCVIII"
        If Numb = 1999 Then retval = "MCMXCIX"
        If Numb = 2000 Then retval = "MM"

        If Numb = 2001 Then retval = "MMI"
        If Numb = 2002 Then retval = "MMII"
        If Numb = 2003 Then retval = "MMIII"
        If Numb = 2004 Then retval = "MMIV"
        If Numb = 2005 Then retval = "MMV"
        If Numb = 2006 Then retval = "MMVI"
        If Numb = 2007 Then retval = "MMVII"
        If Numb = 2008 Then retval = "MMVIII"
        If Numb = 2009 Then retval = "MMIX"
        If Numb = 2010 Then retval = "MMX"

        If Numb = 2011 Then retval = "MMXI"
        If Numb = 2012 Then retval = "MMXII"
        If Numb = 2013 Then retval = "MMXIII"
        If Numb = 2014 Then retval = "MMXIV"
        If Numb = 2015 Then retval = "MMXV"
        If Numb = 2016 Then retval = "MMXVI"
        If Numb = 2017 Then retval = "MMXVII"
        If Numb = 2018 Then retval = "MMXVIII"
        If Numb = 2019 Then retval = "MMXIX"
        If Numb = 2020 Then retval = "MMXX"

        If Numb = 2021 Then retval = "MMXXI"
        If Numb = 2022 Then retval = "MMXXII"
        If Numb = 2023 Then retval = "MMXXIII"
        If Numb = 2024 Then retval = "MMXXIV"
        If Numb = 2025 Then retval = "MMXXV"
        If Numb = 2026 Then retval = "MMXXVI"
        If Numb = 2027 Then retval = "MMXXVII"
        If Numb = 2028 Then retval = "MMXXVIII"
        If Numb = 2029 Then retval = "MMXXIX"
        If Numb = 2030 Then retval = "MMXXX"


        ' Output is upper case; extNum accepts either case when the numeral is read back.
        Return retval
    End Function
    ''' <summary>
    ''' Picks a random entry of Values that does not repeat the earlier responses R1 to R4, relaxing
    ''' the rule over four rounds: up to 12 tries avoiding all four, then 10 avoiding R1 to R3, then
    ''' 8 avoiding R1 and R2, then 6 avoiding only R1. Whether a candidate counts as a repeat is
    ''' decided by Util.LikeAnyStar. Values must hold at least one entry, since every round indexes
    ''' into it.
    ''' </summary>
    Public Shared Function RandNewResp4(ByVal ParamArray Values() As String) As String
        Dim RetByte As String
        Dim FindPt As Integer
        Dim Pick As Integer
        ' Decide Random Respone

        '' Do Not asnwer same isues back to back
        Randomize()
        ' R1 to R4 are read and trimmed once before the loops, so all four rounds test candidates
        ' against the same snapshot of BI.Response through BI.Response4.
        Dim R1, R2 As String

        R1 = Trim(BI.Response)
        R2 = Trim(BI.Response2)
        Dim R3 As String
        R3 = Trim(BI.Response3)
        Dim R4 As String 'last
        R4 = Trim(BI.Response4)

        '<<<<<<<<<<<<<<<<<<<<<<<<<<
        For FindPt = 0 To 11 ' Try to find good random number to start with

            Dim u1 As Single
            ' Rnd returns a value in [0, 1), so scaling by Values.Length and truncating with Int
            ' gives an index from 0 to Length - 1; with 4 values and Rnd = 0.73, u1 = 2.92 and
            ' Pick = 2.
            u1 = (Values.Length) * Rnd()

            ' Pick keeps the last drawn index after each loop ends, which the final fallback below
            ' depends on.
            Pick = Int(u1)
            ' the return val
            If Util.LikeAnyStar(R1, {Trim(Values(Pick).ToString)}) = True Then
                ' do not do same thing
                ' same start
            ElseIf Util.LikeAnyStar(R2, {Trim(Values(Pick).ToString)}) = True Then
                ' and don't use it last time either
            ElseIf Util.LikeAnyStar(R3, {Trim(Values(Pick).ToString)}) Then
                ' or this last time
            ElseIf Util.LikeAnyStar(R4, {Trim(Values(Pick).ToString)}) Then
            Else
                ' Reached only when the candidate matched none of R1 to R4; assigning the function
                ' name and exiting returns it at once, skipping the looser rounds.
                RetByte = Values(Pick).ToString
                RandNewResp4 = RetByte
                Exit Function ' bail
            End If

            ' don't buy it

            If MI.WhileMax > MI.Max Then Exit For

            ' MI.WhileMax grows by one per rejected try and is never reset in this method. Once it
            ' exceeds MI.Max, the test above ends the current round after a single try, and every
            ' later round is cut short the same way, so the rounds may run far fewer than 12, 10,
            ' 8 and 6 tries.
            MI.WhileMax += 1
        Next
        '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
        For FindPt = 0 To 9 ' Try to find good random number
            ' not used in last two turns
            Dim u1 As Single
            ' Second round drops the R4 test, so an entry that only repeats R4 is now accepted.
            u1 = (Values.Length) * Rnd()

            Pick = Int(u1)

            ' the return val
            If Util.LikeAnyStar(R1, {Trim(Values(Pick).ToString)}) = True Then
                ' do not do same thing

            ElseIf Util.LikeAnyStar(R2, {Trim(Values(Pick).ToString)}) = True Then
                ' and don't use it last time either
            ElseIf Util.LikeAnyStar(R3, {Trim(Values(Pick).ToString)}) Then
            Else
                ' Accepted when the candidate matched none of R1, R2 and R3.
                RetByte = Values(Pick).ToString
                RandNewResp4 = RetByte
                Exit Function
            End If

            ' Same counter check as the first round; MI.WhileMax keeps growing across rounds
            ' instead of restarting.
            If MI.WhileMax > MI.Max Then Exit For
            MI.WhileMax += 1
        Next

        '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
        For FindPt = 0 To 7 ' Try to find good random number
            ' not used in last two turns
            Dim u1 As Single
            ' Third round tests only R1 and R2, accepting anything that repeated just R3 or R4.
            u1 = (Values.Length) * Rnd()

            Pick = Int(u1)

            ' the return val
            If Util.LikeAnyStar(R1, {Trim(Values(Pick).ToString)}) = True Then
                ' do not do same thing
            ElseIf Util.LikeAnyStar(R2, {Trim(Values(Pick).ToString)}) = True Then
                ' and don't use it last time either

            Else
                ' Accepted when the candidate matches neither R1 nor R2.
                RetByte = Values(Pick).ToString
                RandNewResp4 = RetByte
                Exit Function
            End If

            If MI.WhileMax > MI.Max Then Exit For
            MI.WhileMax += 1
        Next
        ' Last random round refuses only a repeat of R1; if Values holds one entry and it repeats
        ' R1, all six tries fail and the fallback below returns it anyway.
        For FindPt = 0 To 5 ' Try to find good random number
            ' not used in last turn
            Dim u1 As Single
            u1 = (Values.Length) * Rnd()

            Pick = Int(u1)

            ' the return val
            If Util.LikeAnyStar(R1, {Trim(Values(Pick).ToString)}) = True Then
                ' do not do same thing
            Else
                RetByte = Values(Pick).ToString
                RandNewResp4 = RetByte
                Exit Function
            End If

            If MI.WhileMax > MI.Max Then Exit For
            MI.WhileMax += 1
        Next
        ' Fallback after every round failed: returns the last drawn entry, which by then repeated
        ' R1, so a response is produced whenever Values is not empty.
        RetByte = Values(Pick).ToString
        RandNewResp4 = RetByte
    End Function
    ' Convert orignal word to word that can be calculated
    'Example and one out of the box
    ' Input SentenceOnly, Return Sentence Less Original words converted to number.
    Public Shared Function ConvertASR(ByVal Sent As String) As String
        ' Input SentenceOnly, Return Sentence Less Original words converted to number.

        Sent = Replace(Sent, "twenty one", "21", , , CompareMethod.Text)
        ' Rewrites spaced tens-and-units pairs such as "twenty one" into digits anywhere in the
        ' sentence and returns the rewritten text; everything else is left alone, so "twenty", "a
        ' hundred" and hyphenated "twenty-one" stay as words. Each Replace is case-insensitive
        ' through CompareMethod.Text and matches substrings, not whole words, so "Twenty Seventh"
        ' becomes "27th" and "twenty fourth" becomes "24th", while "twenty first" is untouched.
        Sent = Replace(Sent, "twenty two", "22", , , CompareMethod.Text)
        Sent = Replace(Sent, "twenty three", "23", , , CompareMethod.Text)
        Sent = Replace(Sent, "twenty four", "24", , , CompareMethod.Text)
        Sent = Replace(Sent, "twenty five", "25", , , CompareMethod.Text)
        Sent = Replace(Sent, "twenty six", "26", , , CompareMethod.Text)
        Sent = Replace(Sent, "twenty seven", "27", , , CompareMethod.Text)
        Sent = Replace(Sent, "twenty eight", "28", , , CompareMethod.Text)
        Sent = Replace(Sent, "twenty nine", "29", , , CompareMethod.Text)

        ' Order among the groups does not matter: no key contains a key from another tens word,
        ' and once a pair becomes digits no later key can match it.
        Sent = Replace(Sent, "thirty one", "31", , , CompareMethod.Text)
        Sent = Replace(Sent, "thirty two", "32", , , CompareMethod.Text)
        Sent = Replace(Sent, "thirty three", "33", , , CompareMethod.Text)
        Sent = Replace(Sent, "thirty four", "34", , , CompareMethod.Text)
        Sent = Replace(Sent, "thirty five", "35", , , CompareMethod.Text)
        Sent = Replace(Sent, "thirty six", "36", , , CompareMethod.Text)
        Sent = Replace(Sent, "thirty seven", "37", , , CompareMethod.Text)
        Sent = Replace(Sent, "thirty eight", "38", , , CompareMethod.Text)
        Sent = Replace(Sent, "thirty nine", "39", , , CompareMethod.Text)

        Sent = Replace(Sent, "forty one", "41", , , CompareMethod.Text)
        Sent = Replace(Sent, "forty two", "42", , , CompareMethod.Text)
        Sent = Replace(Sent, "forty three", "43", , , CompareMethod.Text)
        Sent = Replace(Sent, "forty four", "44", , , CompareMethod.Text)
        Sent = Replace(Sent, "forty five", "45", , , CompareMethod.Text)
        Sent = Replace(Sent, "forty six", "46", , , CompareMethod.Text)
        Sent = Replace(Sent, "forty seven", "47", , , CompareMethod.Text)
        Sent = Replace(Sent, "forty eight", "48", , , CompareMethod.Text)
        Sent = Replace(Sent, "forty nine", "49", , , CompareMethod.Text)

        ' The "fourty" and "ninty" spellings need their own passes, since neither contains the
        ' standard spelling as a substring.
        Sent = Replace(Sent, "fourty one", "41", , , CompareMethod.Text)
        Sent = Replace(Sent, "fourty two", "42", , , CompareMethod.Text)
        Sent = Replace(Sent, "fourty three", "43", , , CompareMethod.Text)
        Sent = Replace(Sent, "fourty four", "44", , , CompareMethod.Text)
        Sent = Replace(Sent, "fourty five", "45", , , CompareMethod.Text)
        Sent = Replace(Sent, "fourty six", "46", , , CompareMethod.Text)
        Sent = Replace(Sent, "fourty seven", "47", , , CompareMethod.Text)
        Sent = Replace(Sent, "fourty eight", "48", , , CompareMethod.Text)
        Sent = Replace(Sent, "fourty nine", "49", , , CompareMethod.Text)

        Sent = Replace(Sent, "fifty one", "51", , , CompareMethod.Text)
        Sent = Replace(Sent, "fifty two", "52", , , CompareMethod.Text)
        Sent = Replace(Sent, "fifty three", "53", , , CompareMethod.Text)
        Sent = Replace(Sent, "fifty four", "54", , , CompareMethod.Text)
        Sent = Replace(Sent, "fifty five", "55", , , CompareMethod.Text)
        Sent = Replace(Sent, "fifty six", "56", , , CompareMethod.Text)
        Sent = Replace(Sent, "fifty seven", "57", , , CompareMethod.Text)
        Sent = Replace(Sent, "fifty eight", "58", , , CompareMethod.Text)
        Sent = Replace(Sent, "fifty nine", "59", , , CompareMethod.Text)

        Sent = Replace(Sent, "sixty one", "61", , , CompareMethod.Text)
        Sent = Replace(Sent, "sixty two", "62", , , CompareMethod.Text)
        Sent = Replace(Sent, "sixty three", "63", , , CompareMethod.Text)
        Sent = Replace(Sent, "sixty four", "64", , , CompareMethod.Text)
        Sent = Replace(Sent, "sixty five", "65", , , CompareMethod.Text)
        Sent = Replace(Sent, "sixty six", "66", , , CompareMethod.Text)
        Sent = Replace(Sent, "sixty seven", "67", , , CompareMethod.Text)
        Sent = Replace(Sent, "sixty eight", "68", , , CompareMethod.Text)
        Sent = Replace(Sent, "sixty nine", "69", , , CompareMethod.Text)

        Sent = Replace(Sent, "seventy one", "71", , , CompareMethod.Text)
        Sent = Replace(Sent, "seventy two", "72", , , CompareMethod.Text)
        Sent = Replace(Sent, "seventy three", "73", , , CompareMethod.Text)
        Sent = Replace(Sent, "seventy four", "74", , , CompareMethod.Text)
        Sent = Replace(Sent, "seventy five", "75", , , CompareMethod.Text)
        Sent = Replace(Sent, "seventy six", "76", , , CompareMethod.Text)
        Sent = Replace(Sent, "seventy seven", "77", , , CompareMethod.Text)
        Sent = Replace(Sent, "seventy eight", "78", , , CompareMethod.Text)
        Sent = Replace(Sent, "seventy nine", "79", , , CompareMethod.Text)

        Sent = Replace(Sent, "eighty one", "81", , , CompareMethod.Text)
        Sent = Replace(Sent, "eighty two", "82", , , CompareMethod.Text)
        Sent = Replace(Sent, "eighty three", "83", , , CompareMethod.Text)
        Sent = Replace(Sent, "eighty four", "84", , , CompareMethod.Text)
        Sent = Replace(Sent, "eighty five", "85", , , CompareMethod.Text)
        Sent = Replace(Sent, "eighty six", "86", , , CompareMethod.Text)
        Sent = Replace(Sent, "eighty seven", "87", , , CompareMethod.Text)
        Sent = Replace(Sent, "eighty eight", "88", , , CompareMethod.Text)
        Sent = Replace(Sent, "eighty nine", "89", , , CompareMethod.Text)

        Sent = Replace(Sent, "ninety one", "91", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninety two", "92", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninety three", "93", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninety four", "94", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninety five", "95", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninety six", "96", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninety seven", "97", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninety eight", "98", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninety nine", "99", , , CompareMethod.Text)


        Sent = Replace(Sent, "ninty one", "91", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninty two", "92", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninty three", "93", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninty four", "94", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninty five", "95", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninty six", "96", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninty seven", "97", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninty eight", "98", , , CompareMethod.Text)
        Sent = Replace(Sent, "ninty nine", "99", , , CompareMethod.Text)
        ' Return
        ConvertASR = Sent
    End Function
    ' Count her or she
    'inputs the pattern, returns the InStr count.
    'Parses a sentence, counts the occurences of Pat.
    Public Shared Function StrCount(ByVal Patt As String, ByVal Sent As String) As Integer
        ' Counts non-overlapping, case-insensitive occurrences of Patt in Sent. InStr searches
        ' from SearchPos, and each hit moves the start just past it, so "aaaa" with "aa" counts 2,
        ' not 3. Tracing "She hears" with "he": hits at 2 and 5, the next search from 7 finds
        ' nothing, and the result is 2, since "She" contains "he".
        Dim RetVal As Integer
        Dim SearchPos As Integer

        Dim nCount As Integer
        ' InStr positions are 1-based, so the search starts at 1 rather than 0.
        SearchPos = 1
        Do ' Loop until all found.
            ' CompareMethod.Text makes "He" and "he" count alike; when nothing is left to find
            ' InStr returns 0, which both skips the count and ends the loop.
            RetVal = InStr(SearchPos, Sent, Patt, CompareMethod.Text)
            If RetVal > 0 Then
                ' Increment search position and counter.
                nCount += 1
            End If
            ' Advancing by Patt.Length rather than by 1 keeps matches from overlapping; after the
            ' final miss this sets SearchPos to Patt.Length, but the loop condition exits before
            ' that value is used.
            SearchPos = RetVal + Patt.Length
            ' Besides running out of matches, the loop also stops once MI.DoMax exceeds MI.Max; if
            ' it stops this way, occurrences after that point are not counted.
            If MI.DoMax > MI.Max Then Exit Do
            MI.DoMax += 1
        Loop While RetVal <> 0
        ' Returns 0 when Sent is empty or Patt never occurs.
        StrCount = nCount
    End Function

    ' random integer
    Public Shared Function RandInt(ByVal MaxValue As Integer, Optional ByVal MinValue As Integer = 0) As Integer
        ' Returns an integer from MinValue to MaxValue inclusive, either end possible.
        Dim RetVal As Integer
        Dim u1 As Single

        ' Reseeds Rnd from the system timer on every call.
        Randomize()

        ' The range width is MaxValue - MinValue + 1, so with MinValue 3 and MaxValue 5, Rnd = 0.5
        ' gives 1.5 + 3 = 4.5, and Rnd just under 1 gives just under 6.
        u1 = (MaxValue - MinValue + 1) * Rnd() + MinValue

        ' Int floors toward negative infinity, not toward zero, which keeps negative ranges even:
        ' MinValue -2, MaxValue 2 and Rnd = 0.1 give -1.5, floored to -2.
        u1 = Int(u1)

        ' u1 is already whole after Int, so CType only changes the type and no rounding can push
        ' the result past MaxValue.
        RetVal = CType(u1, Integer)

        RandInt = RetVal
    End Function

    ''' <summary>
    ''' Builds a string of random characters drawn from the 36 symbols 0-9 and A-Z, with one RandStr
    ''' call per character.
    ''' </summary>
    Public Shared Function RandChars(Optional ByVal Chars As Integer = 1) As String
        Dim j As Integer
        Dim RetStr As String = ""

        ' Negative lengths count by their absolute value, so RandChars(-5) yields 5 characters,
        ' and 0 yields "".
        Chars = Math.Abs(Chars)
        ' Length is capped at 100, so RandChars(250) returns 100 characters.
        If Chars > 100 Then Chars = 100
        For j = 1 To Chars
            ' Each position is drawn independently, so characters can repeat.
            RetStr &= MathUtil.RandStr("0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z")
        Next

        RandChars = RetStr
    End Function
    ''' <summary>
    ''' Shuffles the list in place with a Fisher-Yates pass from the end: each position i is swapped
    ''' with a random position from 0 to i, so every ordering can come out. The swaps happen inside
    ''' the caller's ArrayList; an empty list skips the loop and is left as is.
    ''' </summary>
    Public Shared Sub ArrayListShuffle(ByRef arr As ArrayList)
        Dim j As Integer, i As Integer
        Dim count As Integer
        Dim temp As Object


        ' count stays equal to i + 1 throughout the loop, the number of positions not yet fixed.
        count = arr.Count

        ' shuffle
        Randomize()
        For i = arr.Count - 1 To 0 Step -1
            ' Int(Rnd() * count) lies in 0 to count - 1, which is 0 to i; with 5 items, the first
            ' step picks j from 0 to 4 for i = 4, and the last step can only pick 0 for i = 0.
            j = CInt(Int(Rnd() * count))
            ' swap arr(i) and  arr(j)
            temp = arr(i)
            ' When j equals i the swap leaves the item in place, which keeps the chance that an
            ' item stays where it is.
            arr(i) = arr(j)
            arr(j) = temp
            count = count - 1
            ' If MI.ForMax has passed MI.Max the pass stops, leaving the lower positions in their
            ' previous order; SortInt below checks and increases the same counter.
            If MI.ForMax > MI.Max Then Exit For


            MI.ForMax += 1
        Next i

        Return
    End Sub ' Shuffle.
    'Gen Rnd Ele of Arr
    Public Shared Function ArrayListRnd(ByVal arr As ArrayList) As Object
        Dim RetStr As Object
        ' An empty list returns the String "" rather than Nothing, so callers get a String in that
        ' case whatever the list holds.
        If arr.Count = 0 Then Return ""
        ' RandInt(Count - 1) uses MinValue 0 and includes both ends, so with 3 items the index is
        ' 0, 1 or 2.
        RetStr = arr.Item(MathUtil.RandInt(arr.Count - 1))
        Return RetStr
    End Function
    'Example StrArray=Split("test1 test2 test3 test4 OZ",Space(1))
    ' response = MathUtil.ArrStrRnd(StrArray)
    ' Choose a random element of the Concept array return
    Public Shared Function ArrStrRnd(ByVal arr As System.Array) As String

        Dim RetStr As String

        ' Empty arrays return "" instead of indexing.
        If arr.Length = 0 Then Return ""

        Randomize()

        ' Int(Rnd() * Length) gives 0 to Length - 1; passing a single index to GetValue assumes a
        ' one-dimensional array starting at 0, as Split produces. The element is turned into text
        ' with ToString.
        RetStr = arr.GetValue(CInt(Int(Rnd() * arr.Length))).ToString
        Return RetStr
    End Function
    ' 50 - 50 random

    '	Purpose:	Return True or False at random with equal odds
    '	Inputs:	none
    '	Outputs:	Boolean
    Public Shared Function RandTF() As Boolean
        Dim u1 As Single
        '	'generate random number
        Randomize()
        ' Scaling by 100000 and testing against 50000 is the same as Rnd() < 0.5, so True and
        ' False each cover half the range.
        u1 = Rnd() * 100000
        If u1 < 50000 Then
            Return True
        Else
            Return False
        End If
    End Function 'Random 
    '	Title:	RandStr
    '	Purpose:	Generate a randon value from an array of strings.
    '	Sample Usage:	response = RandStr("Yes","No")
    '			OR	response = RandStr(MyStringArray)
    '	Inputs:	a comma delimited list of strings (NOTE the ParamArray prefix below)
    '		OR	an array of strings
    '	Outputs:	a randon string
    Public Shared Function RandStr(ByVal ParamArray Values() As String) As String
        ' Needs at least one value, since the chosen index is at least 0 and Values(0) must exist.
        Dim RetVal As Integer

        Dim u1 As Single

        Randomize()

        ' With 3 values, Rnd = 0.5 gives 1.5; results from 0 up to but not including 3 map to
        ' indexes 0, 1 and 2 once truncated.
        u1 = (Values.Length) * Rnd()

        ' Truncating before the conversion stops CType from rounding, for example, 2.7 up to 3,
        ' which would be past the last index of a 3-item array.
        u1 = Int(u1)

        RetVal = CType(u1, Integer)
        Return Values(RetVal).ToString
    End Function

    '	Title:	SortInt		'	Purpose:	Sort an array of integers in place
    '	Inputs:	an array of integers
    '	Outputs:	none; given array of integers is sorted on return, low value to high value
    Public Shared Function SortInt(ByRef NumArray() As Integer) As Object


        '' Sorts the array of integers into the order in which they

        '' ... are most efficiently sorted by the insertion sort.

        '' ... Advances through the array, inserting each element into

        '' ... its proper location.


        Dim StartPt As Integer

        ' Insertion sort that arranges NumArray in ascending order in place; the function never
        ' assigns a return value, so it returns Nothing and callers use it for its effect on the
        ' array.
        Dim i, CurrentItem As Integer  ' i is located item;

        '' ... CurrentItem is current element in the simulated cards.


        Dim j As Integer         '' j is loop control variable


        ' Starts one past the lower bound, since a one-element prefix is already sorted; arrays
        ' with zero or one element skip the loop entirely.
        StartPt = LBound(NumArray) + 1

        For i = StartPt To UBound(NumArray)

            ' CurrentItem is copied out first because the shifts below overwrite its slot.
            CurrentItem = NumArray(i)

            ' Walks left through the sorted prefix, moving each larger element one slot right.
            ' Example [3, 1, 2]: for i = 1, 3 moves right and 1 lands at index 0; for i = 2, 3
            ' moves right, 1 <= 2 stops the walk, and 2 lands at index 1, giving [1, 2, 3].
            For j = i - 1 To LBound(NumArray) Step -1

                ' Using <= stops at an equal element, so equal values keep their original order.
                ' After Exit For, j points at that element and the insert goes just right of it;
                ' if the walk runs off the left end, the For leaves j at LBound - 1 and the insert
                ' goes to the first slot.
                If NumArray(j) <= CurrentItem Then Exit For

                NumArray(j + 1) = NumArray(j)

                ' If the MI.ForMax check ends the walk early, the item is then inserted at j + 1
                ' over the copy just made, so no value is lost but the array may be left only
                ' partly sorted.
                If MI.ForMax > MI.Max Then Exit For
                MI.ForMax += 1

            Next

            '' Insert current item

            NumArray(j + 1) = CurrentItem

            ' The same counter guards the outer loop, so once it passes MI.Max the remaining
            ' elements stay where they are.
            If MI.ForMax > MI.Max Then Exit For
            MI.ForMax += 1

        Next i

    End Function
    ''' <summary>
    ''' Formats a number with precision chosen by magnitude: no decimals above one million
    ''' (1234567.89 shows as 1,234,568), more optional decimals as the value shrinks, and scientific
    ''' notation outside 0.01 to 10 billion. Bands test Math.Abs(Value), so negatives take the same
    ''' format with a leading minus. Digit grouping and the decimal mark follow the current culture
    ''' through Format.
    ''' </summary>
    Public Shared Function StdNumbDisp(ByVal Value As Double) As String
        ' 1 more decimal

        If Math.Abs(Value) < 10000000000.0# And Math.Abs(Value) > 1000000.0# Then Return Format(Value, "#,##0")
        ' Between 10,000 and 1,000,000 one optional decimal is kept: 12345.67 shows as 12,345.7,
        ' and 20000 as 20,000 with no decimal point.
        If Math.Abs(Value) <= 1000000.0# And Math.Abs(Value) > 10000.0# Then Return Format(Value, "#,##0.#")
        ' From just over 100 up to 10,000 up to four decimals show, so 1234.56789 becomes
        ' 1,234.5679.
        If Math.Abs(Value) <= 10000.0# And Math.Abs(Value) > 100.0# Then Return Format(Value, "#,##0.####")
        ' No grouping in this band, since values stay at 100 or below; 3.14159265 becomes
        ' 3.141593.
        If Math.Abs(Value) <= 100.0# And Math.Abs(Value) > 1.0# Then Return Format(Value, "#0.######")
        ' The leading 0 keeps a digit before the point: 0.5 shows as 0.5 and 0.123456789 as
        ' 0.1234568.
        If Math.Abs(Value) <= 1.0# And Math.Abs(Value) > 0.1# Then Return Format(Value, "0.#######")
        ' Up to eight decimals keep about seven significant digits for values down to just above
        ' 0.01.
        If Math.Abs(Value) <= 0.1# And Math.Abs(Value) > 0.01# Then Return Format(Value, "0.########")
        ' Only an exact zero takes this format; any nonzero value at or below 0.01 falls through
        ' to scientific.
        If Math.Abs(Value) = 0.0# Then Return Format(Value, "0.#")

        ' Reached for magnitudes of 10 billion and up, for nonzero magnitudes at or below 0.01,
        ' and for NaN, which fails every comparison above: 0.00123 shows as 1.230000E-03.
        Return Format(Value, "0.000000E-00")
    End Function

    ''' <summary>
    ''' Same magnitude bands as StdNumbDisp but with fixed decimals: two places from just above 1 up
    ''' to one million, three and four places for smaller amounts, none above a million, and
    ''' scientific outside the bands.
    ''' </summary>
    Public Shared Function StdCurrDisp(ByVal Value As Double) As String
        ' 1 more decimal

        If Math.Abs(Value) < 10000000000.0# And Math.Abs(Value) > 1000000.0# Then Return Format(Value, "#,##0")
        ' The bands above 10,000 and above 100 share the same two-decimal format, so 1234.5 shows
        ' as 1,234.50 and 250000 as 250,000.00.
        If Math.Abs(Value) <= 1000000.0# And Math.Abs(Value) > 10000.0# Then Return Format(Value, "#,##0.00")
        If Math.Abs(Value) <= 10000.0# And Math.Abs(Value) > 100.0# Then Return Format(Value, "#,##0.00")
        ' No grouping is needed at 100 or below; 7.5 shows as 7.50.
        If Math.Abs(Value) <= 100.0# And Math.Abs(Value) > 1.0# Then Return Format(Value, "#0.00")
        ' Amounts from just above 0.1 to 1 get three decimals, 0.5 as 0.500, and those above 0.01
        ' up to 0.1 get four, 0.05 as 0.0500.
        If Math.Abs(Value) <= 1.0# And Math.Abs(Value) > 0.1# Then Return Format(Value, "0.000")
        If Math.Abs(Value) <= 0.1# And Math.Abs(Value) > 0.01# Then Return Format(Value, "0.0000")
        ' Exact zero shows as 0.00; nonzero amounts at or below 0.01, such as 0.005, fall through
        ' to scientific.
        If Math.Abs(Value) = 0.0# Then Return Format(Value, "0.00")

        Return Format(Value, "0.000000E-00")
    End Function

    ' 123.45 12345% -0.02 34 12%
    Public Shared Function SimplePctDisp(ByVal Value As Double) As String
        ' 1 more decimal

        If Math.Abs(Value) < 10000000000.0# And Math.Abs(Value) > 1000000.0# Then Return Format(Value, "#,##0")
        ' Above 10 the bands round to whole numbers, grouping digits above 100: 12345.6 shows as
        ' 12,346.
        If Math.Abs(Value) <= 1000000.0# And Math.Abs(Value) > 10000.0# Then Return Format(Value, "#,##0")
        If Math.Abs(Value) <= 10000.0# And Math.Abs(Value) > 100.0# Then Return Format(Value, "#,##0")
        ' Values above 10 up to 100 need no grouping, so 34.4 shows as 34 and 12.7 as 13.
        If Math.Abs(Value) <= 100.0# And Math.Abs(Value) > 10.0# Then Return Format(Value, "#0")
        ' From just above 0.1 to 10 one decimal shows: 2.345 as 2.3 and 0.5 as 0.5.
        If Math.Abs(Value) <= 10.0# And Math.Abs(Value) > 0.1# Then Return Format(Value, "0.0")
        ' Values above 0.01 up to 0.1 keep two decimals, so 0.056 shows as 0.06.
        If Math.Abs(Value) <= 0.1# And Math.Abs(Value) > 0.01# Then Return Format(Value, "0.00")
        ' Every magnitude at or below 0.01, zero included, shows as a whole number, so 0.004
        ' prints as 0; unlike the other two formatters, small values never reach scientific here.
        If Math.Abs(Value) <= 0.01# Then Return Format(Value, "0")

        ' Only magnitudes of 10 billion and up, infinities and NaN get here; the value is never
        ' multiplied by 100 and no percent sign is added anywhere in this function.
        Return Format(Value, "0.000000E-00")
    End Function

End Class
