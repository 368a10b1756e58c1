Module cat
    ''' <summary>
    ''' Replaces each character from U+00C0 to U+00FF with a decimal character reference whose
    ''' number is its code point. For example, "é" is U+00E9, which becomes "&amp;#233;". Characters
    ''' outside that range, including "&amp;" and accented letters below U+00C0 such as "°", pass
    ''' through unchanged. An empty string comes back empty, and Nothing throws on the first
    ''' Replace.
    ''' </summary>
    Public Function cattrans(ByVal lValue As String) As String
        Dim lString As String
        lString = lValue
        '-- replace latin 1 characters with unicode 
        'values to avoid encoding problems.
        lString = lString.Replace("À", "&#192;") 'LATIN CAPITAL LETTER A WITH GRAVE
        ' The order of these calls does not matter because every replacement uses only ASCII
        ' characters, which no later call matches.
        lString = lString.Replace("Á", "&#193;") 'LATIN CAPITAL LETTER A WITH ACUTE
        lString = lString.Replace("Â", "&#194;") 'LATIN CAPITAL LETTER A WITH CIRCUMFLEX
        lString = lString.Replace("Ã", "&#195;") 'LATIN CAPITAL LETTER A WITH TILDE
        lString = lString.Replace("Ä", "&#196;") 'LATIN CAPITAL LETTER A WITH DIAERESIS
        lString = lString.Replace("Å", "&#197;") 'LATIN CAPITAL LETTER A WITH RING ABOVE
        lString = lString.Replace("Æ", "&#198;") 'LATIN CAPITAL LETTER AE
        lString = lString.Replace("Ç", "&#199;") 'LATIN CAPITAL LETTER C WITH CEDILLA
        lString = lString.Replace("È", "&#200;") 'LATIN CAPITAL LETTER E WITH GRAVE
        lString = lString.Replace("É", "&#201;") 'LATIN CAPITAL LETTER E WITH ACUTE
        lString = lString.Replace("Ê", "&#202;") 'LATIN CAPITAL LETTER E WITH CIRCUMFLEX
        lString = lString.Replace("Ë", "&#203;") 'LATIN CAPITAL LETTER E WITH DIAERESIS
        lString = lString.Replace("Ì", "&#204;") 'LATIN CAPITAL LETTER I WITH GRAVE
        lString = lString.Replace("Í", "&#205;") 'LATIN CAPITAL LETTER I WITH ACUTE
        lString = lString.Replace("Î", "&#206;") 'LATIN CAPITAL LETTER I WITH CIRCUMFLEX
        lString = lString.Replace("Ï", "&#207;") 'LATIN CAPITAL LETTER I WITH DIAERESIS
        lString = lString.Replace("Ð", "&#208;") 'LATIN CAPITAL LETTER ETH
        lString = lString.Replace("Ñ", "&#209;") 'LATIN CAPITAL LETTER N WITH TILDE
        lString = lString.Replace("Ò", "&#210;") 'LATIN CAPITAL LETTER O WITH GRAVE
        lString = lString.Replace("Ó", "&#211;") 'LATIN CAPITAL LETTER O WITH ACUTE
        lString = lString.Replace("Ô", "&#212;") 'LATIN CAPITAL LETTER O WITH CIRCUMFLEX
        lString = lString.Replace("Õ", "&#213;") 'LATIN CAPITAL LETTER O WITH TILDE
        lString = lString.Replace("Ö", "&#214;") 'LATIN CAPITAL LETTER O WITH DIAERESIS
        ' The multiplication and division signs fall in the same block and are converted like the
        ' letters.
        lString = lString.Replace("×", "&#215;") 'MULTIPLICATION SIGN
        lString = lString.Replace("Ø", "&#216;") 'LATIN CAPITAL LETTER O WITH STROKE
        lString = lString.Replace("Ù", "&#217;") 'LATIN CAPITAL LETTER U WITH GRAVE
        lString = lString.Replace("Ú", "&#218;") 'LATIN CAPITAL LETTER U WITH ACUTE
        lString = lString.Replace("Û", "&#219;") 'LATIN CAPITAL LETTER U WITH CIRCUMFLEX
        lString = lString.Replace("Ü", "&#220;") 'LATIN CAPITAL LETTER U WITH DIAERESIS
        lString = lString.Replace("Ý", "&#221;") 'LATIN CAPITAL LETTER Y WITH ACUTE
        lString = lString.Replace("Þ", "&#222;") 'LATIN CAPITAL LETTER THORN
        ' The small sharp s sits among the capitals in the table and still maps to its own code
        ' point, 223.
        lString = lString.Replace("ß", "&#223;") 'LATIN SMALL LETTER SHARP S
        lString = lString.Replace("à", "&#224;") 'LATIN SMALL LETTER A WITH GRAVE
        lString = lString.Replace("á", "&#225;") 'LATIN SMALL LETTER A WITH ACUTE
        lString = lString.Replace("â", "&#226;") 'LATIN SMALL LETTER A WITH CIRCUMFLEX
        lString = lString.Replace("ã", "&#227;") 'LATIN SMALL LETTER A WITH TILDE
        lString = lString.Replace("ä", "&#228;") 'LATIN SMALL LETTER A WITH DIAERESIS
        lString = lString.Replace("å", "&#229;") 'LATIN SMALL LETTER A WITH RING ABOVE
        lString = lString.Replace("æ", "&#230;") 'LATIN SMALL LETTER AE
        lString = lString.Replace("ç", "&#231;") 'LATIN SMALL LETTER C WITH CEDILLA
        lString = lString.Replace("è", "&#232;") 'LATIN SMALL LETTER E WITH GRAVE
        lString = lString.Replace("é", "&#233;") 'LATIN SMALL LETTER E WITH ACUTE
        lString = lString.Replace("ê", "&#234;") 'LATIN SMALL LETTER E WITH CIRCUMFLEX
        lString = lString.Replace("ë", "&#235;") 'LATIN SMALL LETTER E WITH DIAERESIS
        lString = lString.Replace("ì", "&#236;") 'LATIN SMALL LETTER I WITH GRAVE
        lString = lString.Replace("í", "&#237;") 'LATIN SMALL LETTER I WITH ACUTE
        lString = lString.Replace("î", "&#238;") 'LATIN SMALL LETTER I WITH CIRCUMFLEX
        lString = lString.Replace("ï", "&#239;") 'LATIN SMALL LETTER I WITH DIAERESIS
        lString = lString.Replace("ð", "&#240;") 'LATIN SMALL LETTER ETH
        lString = lString.Replace("ñ", "&#241;") 'LATIN SMALL LETTER N WITH TILDE
        lString = lString.Replace("ò", "&#242;") 'LATIN SMALL LETTER O WITH GRAVE
        lString = lString.Replace("ó", "&#243;") 'LATIN SMALL LETTER O WITH ACUTE
        lString = lString.Replace("ô", "&#244;") 'LATIN SMALL LETTER O WITH CIRCUMFLEX
        lString = lString.Replace("õ", "&#245;") 'LATIN SMALL LETTER O WITH TILDE
        lString = lString.Replace("ö", "&#246;") 'LATIN SMALL LETTER O WITH DIAERESIS
        lString = lString.Replace("÷", "&#247;") 'DIVISION SIGN
        lString = lString.Replace("ø", "&#248;") 'LATIN SMALL LETTER O WITH STROKE
        lString = lString.Replace("ù", "&#249;") 'LATIN SMALL LETTER U WITH GRAVE
        lString = lString.Replace("ú", "&#250;") 'LATIN SMALL LETTER U WITH ACUTE
        lString = lString.Replace("û", "&#251;") 'LATIN SMALL LETTER U WITH CIRCUMFLEX
        lString = lString.Replace("ü", "&#252;") 'LATIN SMALL LETTER U WITH DIAERESIS
        lString = lString.Replace("ý", "&#253;") 'LATIN SMALL LETTER Y WITH ACUTE
        lString = lString.Replace("þ", "&#254;") 'LATIN SMALL LETTER THORN
        ' "ÿ" at 255 is the last entry, so the whole upper half of Latin-1 from 192 onward is
        ' covered.
        lString = lString.Replace("ÿ", "&#255;") 'LATIN SMALL LETTER Y WITH DIAERESIS
        Return lString
    End Function
End Module
