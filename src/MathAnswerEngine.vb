Option Compare Text
Partial Public Class MathAnswer

    ' ************************* PRIVATE MATH FUNCTIONS ********************************

    ' returns whether a string represents an operator
    Private Shared Function IsOperator(ByVal Word As String) As Boolean

        ' Option Compare Text at the top of the file makes every Like test below case-insensitive,
        ' so "SINE" and "Sine" count as operators too. Like matches the whole string here, so
        ' "times" does not match "timesFrac" or "timesPrior".
        Dim sWord As String
        ' Stays False for any word not listed, including an empty or all-space word.
        Dim bAnswer As Boolean = False

        ' Checks whether string sWord = any of the operators
        sWord = Trim(Word)
        ' Every test runs and there is no early exit. None of these patterns contain Like
        ' wildcards (?, *, #, [ ]), so at most one can match, and each can only set True, so the
        ' order of the lines does not change the result.
        If sWord Like "and" Then bAnswer = True
        If sWord Like "by" Then bAnswer = True
        If sWord Like "cbrt" Then bAnswer = True
        If sWord Like "cosine" Then bAnswer = True
        ' "degree" and "radian" are also unit words that BaseUnit and Plural recognise, so the
        ' same word can test as both an operator and a unit.
        If sWord Like "degree" Then bAnswer = True
        If sWord Like "from" Then bAnswer = True
        If sWord Like "ln" Then bAnswer = True
        If sWord Like "log" Then bAnswer = True
        If sWord Like "point" Then bAnswer = True
        If sWord Like "radian" Then bAnswer = True
        If sWord Like "tangent" Then bAnswer = True
        If sWord Like "timesFrac" Then bAnswer = True
        If sWord Like "timesPrior" Then bAnswer = True
        If sWord Like "to" Then bAnswer = True
        If sWord Like "sine" Then bAnswer = True
        If sWord Like "sqrt" Then bAnswer = True
        If sWord Like "minus" Then bAnswer = True
        If sWord Like "plus" Then bAnswer = True
        If sWord Like "divide" Then bAnswer = True
        If sWord Like "times" Then bAnswer = True
        If sWord Like "percent" Then bAnswer = True
        If sWord Like "power" Then bAnswer = True

        ' True only when the trimmed word equals one of the words above, ignoring case.
        Return bAnswer
    End Function

    ' returns whether a string represents a unit operator sign
    Private Shared Function IsUnitOper(ByVal Word As String) As Boolean

        ' Checks whether string is any unit operator
        Dim sWord As String
        ' Every word accepted here also appears in IsOperator, so a True from this function means
        ' IsOperator is True for the same word.
        Dim bAnswer As Boolean = False 'initially declare answer as false
        ' Only leading and trailing spaces are removed, so a word with an inner space, such as
        ' "minus one", matches nothing.
        sWord = Trim(Word)

        ' check list of unit operators:
        'minus or SUBTRACT(UnitOperator)
        If sWord Like "minus" Then bAnswer = True
        ' As in IsOperator, matching is case-insensitive under Option Compare Text, so "AND" and
        ' "And" are accepted too.
        If sWord Like "and" Then bAnswer = True
        If sWord Like "point" Then bAnswer = True

        ' MULTIPLY(UnitOperator)
        If sWord Like "timesFrac" Then bAnswer = True
        If sWord Like "timesPrior" Then bAnswer = True

        ' power
        If sWord Like "power" Then bAnswer = True

        Return bAnswer
    End Function

    ' this is key function, returns base unit for all compatible units
    Private Shared Function BaseUnit(ByVal Word As String) As String

        ' Two units are compatible when they give the same non-empty base unit. For example,
        ' "foot" and "mile" both give "meter", while "foot" and "gallon" give "meter" and "liter".
        ' Volume is based on "liter", so "cubic.meter" also gives "liter" and not "cubic.meter".
        Dim sWord As String             ' sWord is a string variable meant to be tested* 
        ' Stays empty for any word not in the list, so an empty result means the word is not a
        ' known unit.
        Dim sAnswer As String = ""      ' sAnswer is a string variable representing the answer

        ' Input case does not matter, but the returned base name always has the casing written
        ' below, so "pascal" gives "Pascal". Dots in names such as "nautical.mile" are plain
        ' characters to Like, so "nautical mile" with a space is not recognised.
        sWord = Trim(Word)
        ' Later matches overwrite earlier ones. Since none of the patterns use Like wildcards,
        ' each word matches at most one line and the order does not matter. A pattern with a
        ' wildcard added here would let the last matching line win.
        sAnswer = ""

        ' Checks whether string sWord = any of the valid unit words

        ' ***************** UNIT OF MEASURE ****************************

        ' ****** ANGLE ******
        ' if unit is radian then BaseUnit is radian
        If sWord Like "radian" Then sAnswer = "radian"
        ' if unit is degree then BaseUnit is radian
        If sWord Like "degree" Then sAnswer = "radian"

        ' ****** DISTANCE ******
        ' if unit is meter then BaseUnit is meter
        If sWord Like "meter" Then sAnswer = "meter"
        ' if unit is centimeter then BaseUnit is meter
        If sWord Like "centimeter" Then sAnswer = "meter"
        ' if unit is inch then BaseUnit is meter
        If sWord Like "inch" Then sAnswer = "meter"
        ' if unit is foot then BaseUnit is meter
        If sWord Like "foot" Then sAnswer = "meter"
        ' if unit is yard then BaseUnit is meter
        If sWord Like "yard" Then sAnswer = "meter"
        ' if unit is fathom then BaseUnit is meter
        If sWord Like "fathom" Then sAnswer = "meter"
        ' if unit is rod then BaseUnit is meter
        If sWord Like "rod" Then sAnswer = "meter"
        ' if unit is furlong then BaseUnit is meter
        If sWord Like "furlong" Then sAnswer = "meter"
        ' if unit is mile then BaseUnit is meter
        If sWord Like "mile" Then sAnswer = "meter"
        ' if unit is nautical.mile then BaseUnit is meter
        If sWord Like "nautical.mile" Then sAnswer = "meter"
        ' if unit is millimeter then BaseUnit is meter
        If sWord Like "millimeter" Then sAnswer = "meter"
        ' if unit is micron then BaseUnit is meter
        If sWord Like "micron" Then sAnswer = "meter"
        ' if unit is nanometer then BaseUnit is meter
        If sWord Like "nanometer" Then sAnswer = "meter"


        ' if unit is angstrom then BaseUnit is meter
        If sWord Like "angstrom" Then sAnswer = "meter"
        ' if unit is kilometer then BaseUnit is meter
        If sWord Like "kilometer" Then sAnswer = "meter"
        ' if unit is astronomical.unit then BaseUnit is meter
        If sWord Like "astronomical.unit" Then sAnswer = "meter"
        ' if unit is light.year then BaseUnit is meter
        If sWord Like "light.year" Then sAnswer = "meter"
        ' if unit is parsec then BaseUnit is meter
        If sWord Like "parsec" Then sAnswer = "meter"

        ' ****** TIME ******

        ' if unit is seconds then BaseUnit is second
        If sWord Like "second" Then sAnswer = "second"
        ' if unit is microseconds then BaseUnit is second
        If sWord Like "microsecond" Then sAnswer = "second"
        ' if unit is nanoseconds then BaseUnit is second
        If sWord Like "nanosecond" Then sAnswer = "second"

        ' if unit is minute then BaseUnit is second
        If sWord Like "minute" Then sAnswer = "second"
        ' if unit is hour then BaseUnit is second
        If sWord Like "hour" Then sAnswer = "second"
        ' if unit is day then BaseUnit is second
        If sWord Like "day" Then sAnswer = "second"
        ' if unit is week then BaseUnit is second
        If sWord Like "week" Then sAnswer = "second"
        ' if unit is fortnight then BaseUnit is second
        If sWord Like "fortnight" Then sAnswer = "second"
        ' if unit is month then BaseUnit is second
        If sWord Like "month" Then sAnswer = "second"
        ' if unit is year then BaseUnit is second
        If sWord Like "year" Then sAnswer = "second"
        ' if unit is decade then BaseUnit is second
        If sWord Like "decade" Then sAnswer = "second"
        ' if unit is century then BaseUnit is second
        If sWord Like "century" Then sAnswer = "second"
        ' if unit is millennia then BaseUnit is second
        If sWord Like "millennium" Then sAnswer = "second"

        ' ****** VOLUME ******
        ' if unit is latier then BaseUnit is liter
        If sWord Like "liter" Then sAnswer = "liter"
        ' if unit is cubic.meters then BaseUnit is liter
        If sWord Like "cubic.meter" Then sAnswer = "liter"
        ' if unit is milliliters then BaseUnit is liter
        If sWord Like "milliliter" Then sAnswer = "liter"

        ' if unit is gallons then BaseUnit is liter
        If sWord Like "gallon" Then sAnswer = "liter"
        ' if unit is cubic.feet then BaseUnit is liter
        If sWord Like "cubic.foot" Then sAnswer = "liter"
        ' if unit is quarts then BaseUnit is liter
        If sWord Like "quart" Then sAnswer = "liter"
        ' if unit is pints then BaseUnit is liter
        If sWord Like "pint" Then sAnswer = "liter"
        ' if unit is cups then BaseUnit is liter
        If sWord Like "cup" Then sAnswer = "liter"
        ' if unit is gills then BaseUnit is liter
        If sWord Like "gill" Then sAnswer = "liter"
        ' if unit is fluid.ounces then BaseUnit is liter
        If sWord Like "fluid.ounce" Then sAnswer = "liter"


        ' if unit is tablespoons then BaseUnit is liter
        If sWord Like "tablespoon" Then sAnswer = "liter"
        ' if unit is teaspoons then BaseUnit is liter
        If sWord Like "teaspoon" Then sAnswer = "liter"
        ' if unit is hogshead then BaseUnit is liter
        If sWord Like "hogshead" Then sAnswer = "liter"
        ' if unit is butts then BaseUnit is liter
        If sWord Like "butt" Then sAnswer = "liter"

        ' ****** MASS ******
        ' if unit is kilograms then BaseUnit is kilogram
        If sWord Like "kilogram" Then sAnswer = "kilogram"
        ' if unit is grams then BaseUnit is kilogram
        If sWord Like "gram" Then sAnswer = "kilogram"
        ' if unit is milligrams then BaseUnit is kilogram
        If sWord Like "milligram" Then sAnswer = "kilogram"

        ' if unit is pounds then BaseUnit is kilogram
        If sWord Like "pound" Then sAnswer = "kilogram"
        ' if unit is grains then BaseUnit is kilogram
        If sWord Like "grain" Then sAnswer = "kilogram"
        ' if unit is ounces then BaseUnit is kilogram
        If sWord Like "ounce" Then sAnswer = "kilogram"
        ' if unit is drams then BaseUnit is kilogram
        If sWord Like "dram" Then sAnswer = "kilogram"
        ' if unit is tons then BaseUnit is kilogram
        If sWord Like "ton" Then sAnswer = "kilogram"
        ' if unit is metric.tons then BaseUnit is kilogram
        If sWord Like "metric.ton" Then sAnswer = "kilogram"
        ' if unit is stones then BaseUnit is kilogram
        If sWord Like "stone" Then sAnswer = "kilogram"
        ' if unit is long.tons then BaseUnit is kilogram
        If sWord Like "long.ton" Then sAnswer = "kilogram"
        ' if unit is carat then BaseUnit is kilogram
        If sWord Like "carat" Then sAnswer = "kilogram"

        ' ****** PRESSURE ******
        ' if unit is pascal then BaseUnit is Pascal
        If sWord Like "Pascal" Then sAnswer = "Pascal"
        ' if unit is bar then BaseUnit is Pascal
        If sWord Like "bar" Then sAnswer = "Pascal"
        ' if unit is millibar then BaseUnit is Pascal
        If sWord Like "millibar" Then sAnswer = "Pascal"
        ' if unit is inch.of.mercury then BaseUnit is Pascal
        If sWord Like "inch.of.Hg" Then sAnswer = "Pascal"
        ' if unit is inch.of.water then BaseUnit is Pascal
        If sWord Like "inch.of.Water" Then sAnswer = "Pascal"
        ' if unit is atmosphere then BaseUnit is Pascal
        If sWord Like "atmosphere" Then sAnswer = "Pascal"
        ' if unit is PSI then BaseUnit is Pascal
        If sWord Like "psi" Then sAnswer = "Pascal"
        ' if unit is mm.of.Hg then BaseUnit is Pascal
        If sWord Like "mm.of.Hg" Then sAnswer = "Pascal"

        ' ****** TEMPERATURE ******
        ' if unit is Celsius then BaseUnit is Celsius
        If sWord Like "Celsius" Then sAnswer = "Celsius"
        ' if unit is Fahrenheit then BaseUnit is Celsius
        If sWord Like "Fahrenheit" Then sAnswer = "Celsius"

        ' ***************** UNIT OF MEASURE ****************************


        'Return baseunit
        Return sAnswer

    End Function

    ' this is key function, takes a unit and returns its plural (needed to make base units more USER FRIENDLY)
    Private Shared Function Plural(ByVal Word As String) As String

        ' Every base name that BaseUnit returns is also a key here, so Plural(BaseUnit(w)) always
        ' gives a display name. For example, "degree" gives "radian" and then "radians",
        ' "cubic.foot" gives "liter" and then "liters", and "Fahrenheit" gives "Celsius" and then
        ' "Celsius".
        Dim sWord As String             ' sWord is a string variable meant to be converted
        ' Stays empty for unknown words. Some units come back unchanged: "hogshead", "psi",
        ' "mm.of.Hg", "Celsius" and "Fahrenheit". Output casing is fixed by the literals below, so
        ' "PASCAL" gives "Pascals" and "INCH" gives "inches".
        Dim sAnswer As String = ""      ' sAnswer is a string variable representing the answer

        ' assign word
        sWord = Trim(Word)

        ' ***************** UNIT OF MEASURE ****************************

        ' ****** ANGLE ******
        ' if unit is radian then plural = radians
        If sWord Like "radian" Then sAnswer = "radians"
        ' if unit is degree then plural = degrees
        If sWord Like "degree" Then sAnswer = "degrees"

        ' ****** DISTANCE ******
        ' if unit is meter then plural = meters
        If sWord Like "meter" Then sAnswer = "meters"
        ' if unit is centimeter then plural = centimeters
        If sWord Like "centimeter" Then sAnswer = "centimeters"
        ' if unit is inch then plural = inches
        If sWord Like "inch" Then sAnswer = "inches"
        ' if unit is foot then plural = feet
        If sWord Like "foot" Then sAnswer = "feet"
        ' if unit is yard then plural = yards
        If sWord Like "yard" Then sAnswer = "yards"
        ' if unit is fathom then plural = fathoms
        If sWord Like "fathom" Then sAnswer = "fathoms"
        ' if unit is rod then plural = rods
        If sWord Like "rod" Then sAnswer = "rods"
        ' if unit is furlong then plural = furlongs
        If sWord Like "furlong" Then sAnswer = "furlongs"
        ' if unit is mile then plural = miles
        If sWord Like "mile" Then sAnswer = "miles"
        ' if unit is nautical.mile then plural = nautical.miles
        If sWord Like "nautical.mile" Then sAnswer = "nautical.miles"
        ' if unit is millimeter then plural = millimeters
        If sWord Like "millimeter" Then sAnswer = "millimeters"
        ' if unit is micron then plural = microns
        If sWord Like "micron" Then sAnswer = "microns"
        ' if unit is nanometer then plural = nanometers
        If sWord Like "nanometer" Then sAnswer = "nanometers"

        ' if unit is angstrom then plural = angstroms
        If sWord Like "angstrom" Then sAnswer = "angstroms"
        ' if unit is kilometer then plural = kilometers
        If sWord Like "kilometer" Then sAnswer = "kilometers"
        ' if unit is astronomical.unit then plural = astronomical.units
        If sWord Like "astronomical.unit" Then sAnswer = "astronomical.units"
        ' if unit is light.year then plural = light.years
        If sWord Like "light.year" Then sAnswer = "light.years"
        ' if unit is parsec then plural = parsecs
        If sWord Like "parsec" Then sAnswer = "parsecs"

        ' ****** TIME ******

        ' if unit is seconds then plural = seconds
        If sWord Like "second" Then sAnswer = "seconds"
        ' if unit is microseconds then plural = microseconds
        If sWord Like "microsecond" Then sAnswer = "microseconds"
        ' if unit is nanoseconds then plural = nanoseconds
        If sWord Like "nanosecond" Then sAnswer = "nanoseconds"

        ' if unit is minute then plural = minutes
        If sWord Like "minute" Then sAnswer = "minutes"
        ' if unit is hour then plural = hours
        If sWord Like "hour" Then sAnswer = "hours"
        ' if unit is day then plural = days
        If sWord Like "day" Then sAnswer = "days"
        ' if unit is week then plural = weeks
        If sWord Like "week" Then sAnswer = "weeks"
        ' if unit is fortnight then plural = fortnights
        If sWord Like "fortnight" Then sAnswer = "fortnights"
        ' if unit is month then plural = months
        If sWord Like "month" Then sAnswer = "months"
        ' if unit is year then plural = years
        If sWord Like "year" Then sAnswer = "years"
        ' if unit is decade then plural = decades
        If sWord Like "decade" Then sAnswer = "decades"
        ' if unit is century then plural = centuries
        If sWord Like "century" Then sAnswer = "centuries"
        ' if unit is millennia then plural = millennia
        If sWord Like "millennium" Then sAnswer = "millennia"

        ' ****** VOLUME ******

        ' if unit is latier then plural = liters
        If sWord Like "liter" Then sAnswer = "liters"
        ' if unit is cubic.meters then plural = cubic.meters
        If sWord Like "cubic.meter" Then sAnswer = "cubic.meters"
        ' if unit is milliliters then plural = milliliters
        If sWord Like "milliliter" Then sAnswer = "milliliters"

        ' if unit is gallons then plural = gallons
        If sWord Like "gallon" Then sAnswer = "gallons"
        ' if unit is cubic.feet then plural = cubic.feet
        If sWord Like "cubic.foot" Then sAnswer = "cubic.feet"
        ' if unit is quarts then plural = quarts
        If sWord Like "quart" Then sAnswer = "quarts"
        ' if unit is pints then plural = pints
        If sWord Like "pint" Then sAnswer = "pints"
        ' if unit is cups then plural = cups
        If sWord Like "cup" Then sAnswer = "cups"
        ' if unit is gills then plural = gills
        If sWord Like "gill" Then sAnswer = "gills"
        ' if unit is fluid.ounces then plural = fluid.ounces
        If sWord Like "fluid.ounce" Then sAnswer = "fluid.ounces"


        ' if unit is tablespoons then plural = tablespoons
        If sWord Like "tablespoon" Then sAnswer = "tablespoons"
        ' if unit is teaspoons then plural = teaspoons
        If sWord Like "teaspoon" Then sAnswer = "teaspoons"
        ' if unit is hogshead then plural = hogshead
        If sWord Like "hogshead" Then sAnswer = "hogshead"
        ' if unit is butts then plural = butts
        If sWord Like "butt" Then sAnswer = "butts"

        ' ****** MASS ******

        ' if unit is kilograms then plural = kilograms
        If sWord Like "kilogram" Then sAnswer = "kilograms"
        ' if unit is grams then plural = grams
        If sWord Like "gram" Then sAnswer = "grams"
        ' if unit is milligrams then plural = milligrams
        If sWord Like "milligram" Then sAnswer = "milligrams"

        ' if unit is pounds then plural = pounds
        If sWord Like "pound" Then sAnswer = "pounds"
        ' if unit is grains then plural = grains
        If sWord Like "grain" Then sAnswer = "grains"
        ' if unit is ounces then plural = ounces
        If sWord Like "ounce" Then sAnswer = "ounces"
        ' if unit is drams then plural = drams
        If sWord Like "dram" Then sAnswer = "drams"
        ' if unit is tons then plural = tons
        If sWord Like "ton" Then sAnswer = "tons"
        ' if unit is metric.tons then plural = metric.tons
        If sWord Like "metric.ton" Then sAnswer = "metric.tons"
        ' if unit is stones then plural = stones
        If sWord Like "stone" Then sAnswer = "stones"
        ' if unit is long.tons then plural = long.tons
        If sWord Like "long.ton" Then sAnswer = "long.tons"
        ' if unit is carat then plural = carats
        If sWord Like "carat" Then sAnswer = "carats"

        ' ****** PRESSURE ******

        ' if unit is pascal then plural = pascals
        If sWord Like "Pascal" Then sAnswer = "Pascals"
        ' if unit is bar then plural = bars
        If sWord Like "bar" Then sAnswer = "bars"
        ' if unit is millibar then plural = millibars
        If sWord Like "millibar" Then sAnswer = "millibars"

        ' if unit is inch.of.mercury then plural = inches.of.mercury
        If sWord Like "inch.of.Hg" Then sAnswer = "inches.of.Hg"
        ' if unit is inch.of.water then plural = inches.of.water
        If sWord Like "inch.of.Water" Then sAnswer = "inches.of.Water"
        ' if unit is atmosphere then plural = atmospheres
        If sWord Like "atmosphere" Then sAnswer = "atmospheres"
        ' if unit is PSI then plural = PSI
        If sWord Like "psi" Then sAnswer = "psi"
        ' if unit is mm.of.Hg then plural = mm.of.Hg
        If sWord Like "mm.of.Hg" Then sAnswer = "mm.of.Hg"

        ' ****** TEMPERATURE ******

        ' if unit is Celsius then Celsius
        If sWord Like "Celsius" Then sAnswer = "Celsius"
        ' if unit is Fahrenheit then Fahrenheit
        If sWord Like "Fahrenheit" Then sAnswer = "Fahrenheit"

        ' ***************** UNIT OF MEASURE ****************************

        ' return the answer
        Return sAnswer

    End Function

End Class
