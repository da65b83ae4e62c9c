' Rewrites a free-text units phrase in place into a standard vocabulary. Punctuation is stripped
' first. Then plural, abbreviated and misspelled names of distance, time, volume, mass, pressure
' and temperature units become singular names, and multi-word units are joined by dots, as in
' nautical.mile. The single method is a fixed chain of Replace calls whose order matters, because
' later patterns match the output of earlier ones. Under Option Compare Text, Replace and Like
' match without regard to case.
Option Compare Text

Imports System.Math

Partial Public Class MathAnswer

    ''' <summary>
    ''' The caller's string is changed through ByRef and nothing is returned. Many replacements pad
    ''' with spaces, so the text gains runs of spaces that only the NoDblSpace call before the
    ''' pressure patterns collapses.
    ''' </summary>
    Private Shared Sub CondUnits(ByRef UI As String)
        'This proc conditions the Units in a universe of discourse (UI)

        UI = Util.NoDblSpace(UI)
        UI = Util.OneSpaceEnds(UI)
        ' Commas are removed outright, so "1,000 feet" becomes "1000 feet". Semicolons and colons
        ' become spaces so that the words on either side stay apart.
        UI = Replace(UI, ",", "")
        UI = Replace(UI, ";", " ")
        UI = Replace(UI, ":", " ")


        'Distance
        UI = Replace(UI, "metre", "meter")
        ' This runs after metre is changed to meter, so "metres" first becomes "meters" and then
        ' "meter ".
        UI = Replace(UI, "meters", "meter ")
        UI = Replace(UI, "degrees", "degree ")
        UI = Replace(UI, "radians", "radian")
        UI = Replace(UI, "cm", " centimeter ")
        UI = Replace(UI, "inches", " inch ")
        UI = Replace(UI, " ins.", " inch ")
        UI = Replace(UI, " in.", " inch ")
        UI = Replace(UI, "feet", "foot ")
        UI = Replace(UI, " ft", " foot ")
        UI = Replace(UI, "yards", " yard ")
        UI = Replace(UI, "fathoms", " fathom ")
        UI = Replace(UI, "rods", " rod ")
        UI = Replace(UI, "furlongs", " furlong ")
        UI = Replace(UI, "miles ", "mile ")
        UI = Replace(UI, "nautical mile", " nautical.mile ")
        UI = Replace(UI, "mm ", " millimeter ")
        UI = Replace(UI, " mm", " millimeter ")
        UI = Replace(UI, "microns", " micron ")
        UI = Replace(UI, "angstroms", " angstrom ")
        UI = Replace(UI, " km", " kilometer ")
        UI = Replace(UI, "astronomical units", " astronomical.unit ")
        UI = Replace(UI, "astronomical unit", " astronomical.unit ")
        UI = Replace(UI, "light years", " light.year ")
        UI = Replace(UI, "light year", " light.year ")
        UI = Replace(UI, "parsecs", " parsec ")


        'Time
        UI = Replace(UI, "seconds", "second ")
        UI = Replace(UI, " sec ", " second ")
        UI = Replace(UI, " sec.", " second ")
        UI = Replace(UI, "minutes", " minute ")
        UI = Replace(UI, "hours", " hour ")
        UI = Replace(UI, "days", " day ")
        UI = Replace(UI, "weeks", " week ")
        UI = Replace(UI, "fortnights", " fortnight ")
        UI = Replace(UI, "months", " month ")
        UI = Replace(UI, "years", " year ")
        UI = Replace(UI, "decades", " decade ")
        UI = Replace(UI, "centuries", " century ")
        UI = Replace(UI, "millennia", " millennium ")
        UI = Replace(UI, "millenia", " millennium ")
        UI = Replace(UI, "millenium", " millennium ")
        UI = Replace(UI, "millenniums", " millennium ")

        'Liquid Volume
        UI = Replace(UI, "litres", "liter ")
        UI = Replace(UI, "litre", "liter ")
        UI = Replace(UI, "liters", "liter ")
        UI = Replace(UI, "cc", " milliliter ")
        UI = Replace(UI, "cubic centimeter", " milliliter ")
        UI = Replace(UI, "cubic meter", " cubic.meter ")
        ' Both spellings shrink to "gal" before " gal" is expanded, so "5 gallons" goes to "5 gal"
        ' and then to "5 gallon ". Expanding " gal" inside an untouched "gallon" would leave a
        ' stray "lon".
        UI = Replace(UI, "gallons", "gal")
        UI = Replace(UI, "gallon", "gal")
        UI = Replace(UI, " gal", " gallon ")
        UI = Replace(UI, "cubic foot", " cubic.foot ")
        UI = Replace(UI, "quarts", " quart ")
        UI = Replace(UI, "pints", " pint ")
        UI = Replace(UI, "cups", " cup ")
        UI = Replace(UI, "gills", " gill ")
        UI = Replace(UI, "oz ", " fluid.ounce ")
        UI = Replace(UI, " oz", " fluid.ounce ")
        UI = Replace(UI, "fluid ounces", " fluid.ounce ")
        UI = Replace(UI, "fluid ounce", " fluid.ounce ")
        UI = Replace(UI, "tablespoons", " tablespoon ")
        UI = Replace(UI, "teaspoons", " teaspoon ")
        UI = Replace(UI, "hogsheads", " hogshead ")
        UI = Replace(UI, "butts", " butt ")

        'Mass
        UI = Replace(UI, "grams", "gram ")
        UI = Replace(UI, "kg", " kilogram ")
        UI = Replace(UI, " kilo ", " kilogram ")
        UI = Replace(UI, " kilos ", " kilogram ")
        UI = Replace(UI, " lbs", " pound ")
        UI = Replace(UI, " lb", " pound ")
        UI = Replace(UI, " tons", " ton ")
        UI = Replace(UI, "pounds", " pound ")
        UI = Replace(UI, "grains", " grain ")
        UI = Replace(UI, "ounces", " ounce ")
        UI = Replace(UI, "drams", " dram ")
        UI = Replace(UI, "metric ton", " metric.ton ")
        UI = Replace(UI, "stones", " stone ")
        UI = Replace(UI, "long ton", " long.ton ")
        UI = Replace(UI, "carats", " carat ")


        'Pressure
        UI = Replace(UI, "Pascals", " Pascal ")
        UI = Replace(UI, "bars", "bar ")
        UI = Replace(UI, "mercury", " Hg ")
        UI = Replace(UI, "H2O", " Water ")
        ' The multi-word pressure patterns below need single spaces. For example, "3 inches of
        ' mercury" has become "3  inch  of  Hg " by this point, and collapsing the spaces yields
        ' the "inch of Hg" that the next line matches.
        UI = Util.NoDblSpace(UI)
        UI = Replace(UI, "inch of Hg", " inch.of.Hg ")
        UI = Replace(UI, "inch of Water", " inch.of.Water ")
        ' The same shrink-then-expand order as for gallon, so an existing "atmosphere" is not
        ' expanded twice.
        UI = Replace(UI, "atmospheres", "atm")
        UI = Replace(UI, "atmosphere", "atm")
        UI = Replace(UI, "atm", " atmosphere ")
        UI = Replace(UI, "psi", " psi ")
        UI = Replace(UI, "pound per square inch", " psi ")
        UI = Replace(UI, "millimeter of Hg", " mm.of.Hg ")

        'Temperature
        UI = Replace(UI, "degree C", " C")
        UI = Replace(UI, "degree F", " F")
        UI = Replace(UI, " C.", " Celsius ")
        UI = Replace(UI, " C ", " Celsius ")
        UI = Replace(UI, " F.", " Fahrenheit ")
        UI = Replace(UI, " F ", " Fahrenheit ")
        ' Each Fahrenheit spelling is first reduced to a stem and then expanded once, so an
        ' already correct "Fahrenheit" ends up as a single padded word.
        UI = Replace(UI, "Fahrenheit", "Fahren")
        UI = Replace(UI, "Fahren", " Fahrenheit ")
        UI = Replace(UI, "Faren", " Fahrenheit ")
        UI = Replace(UI, "Faran", " Fahrenheit ")
        UI = Replace(UI, "Fahran", " Fahrenheit ")
        UI = Replace(UI, "Centigrade", "Centig")
        UI = Replace(UI, "Centig", " Celsius ")
        ' The same stem trick for Celsius. It also catches "Centigrade", which the line above has
        ' already turned into Celsius.
        UI = Replace(UI, "Celsius", "Cel")
        UI = Replace(UI, "Cel", " Celsius ")
        ' This covers a digit joined to the letter, so "20C " becomes "20 Celsius ". Once the
        ' pattern matches, every "C " in the string is replaced, not only the one after the digit.
        ' The F and L lines behave the same way.
        If UI Like "*#C *" Then UI = Replace(UI, "C ", " Celsius ")
        If UI Like "*#F *" Then UI = Replace(UI, "F ", " Fahrenheit ")
        If UI Like "*#L *" Then UI = Replace(UI, "L ", " liter ")

    End Sub

End Class
