Option Compare Text
Option Explicit On 
Option Strict On

''' <summary>
''' Answers a capital-city question by trying a fixed table of name patterns, in order, against the
''' cleaned input. The first pattern found anywhere in the text supplies the reply.
''' </summary>
Public Class Capital

    ' Output the Capital Cities according to the user's query.
    ' The values for the nations and capital cities come from several sources.
    ' The cities are for the most part one and the same as the seats of their
    ' governments (although perhaps that is not so very stange is most cases).
    ' The conflicts tend to be because occasionally even I'm not sure what the official
    ' current capital of whatever is.
    ' Some of this information is from maps.
    ' Some was learned from reading passports.
    ' Some is from the Amazing Fact's Website.
    ' As mentioned in the Geography Class, capital city data can be found in several 
    ' places on the internet.  Perhaps the best listing is at the "United States 
    ' Department of State" site at http://www.state.gov/www/background_notes/index.html
    ' Another can be found at http://www.infoplease.lycoslinks.com
    ' (I think it is located at Microsoft Encarta, but the infoplease.lycoslinks.com 
    ' link is easier to remember.)

    Public Shared Function Response(ByVal UserInput As String) As String

        ' The input is cleaned and abbreviations are expanded before any Match call, so the
        ' patterns only ever see the expanded words.
        fInput = UserInput
        fInput = Util.OneSpaceEnds(fInput)
        ' The table spells saints as "Saint", so "St. Lucia" and "St Helena" are rewritten to
        ' match it. Only an abbreviation with a space on each side is replaced, so "St.Lucia" is
        ' left alone.
        fInput = Replace(fInput, " St. ", " Saint ")
        fInput = Replace(fInput, " St ", " Saint ")

        ' fCapital is shared between calls, and Match only fills it while it is empty. Without
        ' this reset, the previous call's answer would block every match and be returned again.
        fCapital = ""

        '****** The Real Meat Starts Here *******

        ' Even on AIE there will be no comment about the wild guesses at the end
        ' of the Australian territories capitals.

        ' Eng., Wales, Scot., and N. Ire.
        Match("England", "London", "", "uk")
        ' "New South Wales" contains "Wales", so it must stay above the Wales line.
        Match("New South Wales", "Sydney", "", "as")
        Match("Wales", "Cardiff", "", "uk")
        Match("Scotland", "Edinburgh", "", "uk")
        Match("Northern Ireland", "Belfast", "", "uk")
        Match("Ulster", "Belfast", "", "uk")

        Match("Australian Capital Territory", "Canberra", "", "as")
        Match("Northern Territory", "Darwin", "", "as")
        Match("Queensland", "Brisbane", "", "as")
        Match("South Australia", "Adelaide", "", "as")
        Match("Tasmania", "Hobart", "", "as")
        Match("Victoria", "Melbourne", "", "as")
        Match("Western Australia", "Perth", "", "as")

        ' Canadian Provinces
        Match("Alberta", "Edmonton", "", "ca")
        Match("British Columbia", "Victoria", "", "ca")
        Match("Manitoba", "Winnipeg", "", "ca")
        Match("Newfoundland", "Saint John's", "", "ca")
        ' The stem covers both "Territory" and "Territories". The display name is spelled out
        ' because the stem itself would otherwise be shown.
        Match("Northwest Territor", "Yellowknife", "the Northwest Territories", "ca")
        Match("Nova Scotia", "Halifax", "", "ca")
        Match("Nunavut", "Iqaluit (Frobisher Bay)", "", "ca")
        Match("New Brunswick", "Fredericton", "", "ca")
        Match("Ontario", "Toronto", "", "ca")
        Match("Prince Edward Island", "Charlottetown", "", "ca")
        Match("Quebec", "Quebec", "", "ca")
        Match("Saskatchewan", "Regina", "", "ca")
        Match("Yukon", "Whitehorse", "the Yukon Territory", "ca")

        ' Chinese Provinces
        Match("Anhui", "Hefei", "", "ch")
        Match("Fujian", "Fuzhou", "", "ch")
        Match("Gansu", "Lanzhou", "", "ch")
        Match("Guangdong", "Guangzhou", "", "ch")
        Match("Guangxi", "Nanning", "", "ch")
        Match("Guizhou", "Guiyang", "", "ch")
        Match("Hainan", "Haikou", "", "ch")
        Match("Hebei", "Shijiazhuang", "", "ch")
        Match("Heilongjiang", "Harbin", "", "ch")
        Match("Henan", "Zhengzhou", "", "ch")
        Match("Hubei", "Wuhan", "", "ch")
        Match("Hunan", "Changsha", "", "ch")
        Match("Jiangsu", "Nanjing", "", "ch")
        Match("Jiangxi", "Nanchang", "", "ch")
        Match("Jilin", "Changchun", "", "ch")
        Match("Liaoning", "Shenyang", "", "ch")
        Match("Nei Mongol", "Hohhot", "Nei Mongol (Inner Mongolia)", "ch")
        Match("Inner Mongolia", "Hohhot", "Nei Mongol (Inner Mongolia)", "ch") ' an unofficial name
        Match("Ningxia", "Yinchuan", "", "ch")
        Match("Qinghai", "Xining", "", "ch")
        Match("Shandong", "Jinan", "", "ch")
        Match("Shanxi", "Xi'an or Taiyuan (depending on pronunctiation)", "", "ch")
        Match("Sichuan", "Chengdu", "", "ch")
        Match("Szechuan", "Chengdu", "Sichuan", "ch")  ' Alternative Spelling
        Match("Szechwan", "Chengdu", "Sichuan", "ch")  ' Alternative Spelling
        Match("Xinjiang", "Urumqi", "", "ch")
        Match("Xizang", "Lhasa", "Xizang (Tibet)", "ch")
        Match("Tibet", "Lhasa", "Xizang (Tibet)", "ch")  ' unofficial name
        Match("Yunnan", "Kunming", "", "ch")
        Match("Zhejiang", "Hangzhou", "", "ch")

        ' Georgia conflicts with the state in the U.S., so it is spelled out here
        Match("country of Georgia", "T'bilisi", "Georgia", "gg")   ' distinguish it
        Match("Georgia the country", "T'bilisi", "Georgia", "gg")  ' distinguish it
        Match("Georgia, the country", "T'bilisi", "Georgia", "gg") ' distinguish it

        ' United States
        'its easier to list these in alphabetical order
        Match("Alabama", "Montgomery", "", "us")
        Match("Alaska", "Juneau", "", "us")
        Match("Arizona", "Phoenix", "", "us")
        Match("Arkansas", "Little Rock", "", "us")
        Match("California", "Sacramento", "", "us")
        Match("Colorado", "Denver", "", "us")
        Match("Connecticut", "Hartford", "", "us")
        Match("Delaware", "Dover", "", "us")
        ' Distinguish State of Georgia (of United States) 
        Match("Florida", "Tallahassee", "", "us")
        ' Plain "Georgia" could mean either place, so the answer names both cities.
        Match("Georgia", "Atlanta (T'bilisi for the country of Georgia)", "the U.S. State of Georgia", "us")
        Match("Hawaii", "Honolulu", "", "us")
        Match("Idaho", "Boise", "", "us")
        Match("Illinois", "Springfield", "", "us")
        Match("Indiana", "Indianapolis", "", "us")
        Match("Iowa", "Des Moines", "", "us")
        ' "Arkansas" contains "kansas" once case is ignored, so Arkansas must keep its earlier
        ' place or Arkansas queries would get Topeka.
        Match("Kansas", "Topeka", "", "us")
        Match("Kentucky", "Frankfort", "", "us")
        Match("Louisiana", "Baton Rouge", "", "us")
        Match("Maine", "Augusta", "", "us")
        Match("Maryland", "Annapolis", "", "us")
        Match("Massachusetts", "Boston", "", "us")
        Match("Michigan", "Lansing", "", "us")
        Match("Minnesota", "Saint Paul", "", "us")
        Match("Mississippi", "Jackson", "", "us")
        Match("Missouri", "Jefferson City", "", "us")
        Match("Montana", "Helena", "", "us")
        Match("Nebraska", "Lincoln", "", "us")
        Match("Nevada", "Carson City", "", "us")
        Match("New Hampshire", "Concord", "", "us")
        Match("New Jersey", "Trenton", "", "us")
        Match("New Mexico", "Santa Fe", "", "us")
        Match("New York", "Albany", "", "us")
        Match("North Carolina", "Raleigh", "", "us")
        Match("North Dakota", "Bismarck", "", "us")
        Match("N. Carolina", "Raleigh", "", "us")
        Match("N. Dakota", "Bismarck", "", "us")
        Match("Ohio", "Columbus", "", "us")
        Match("Oklahoma", "Oklahoma City", "", "us")
        Match("Oregon", "Salem", "", "us")
        Match("Pennsylvania", "Harrisburg", "", "us")
        ' "Penn" matches any input containing that stem. It sits below "Pennsylvania", so the full
        ' name is the usual hit, and the answer still shows the full name.
        Match("Penn", "Harrisburg", "Pennsylvania", "us")  ' alternative spelling
        Match("Rhode I", "Providence", "Rhode Island", "us")  ' alternative spelling
        Match("South Carolina", "Columbia", "", "us")
        Match("South Dakota", "Pierre", "", "us")
        Match("S. Carolina", "Columbia", "", "us")
        Match("S. Dakota", "Pierre", "", "us")
        Match("Tennessee", "Nashville", "", "us")
        Match("Texas", "Austin", "", "us")
        Match("Utah", "Salt Lake City", "", "us")
        Match("Vermont", "Montpelier", "", "us")
        Match("West Virginia", "Charleston", "", "us")
        ' West Virginia must stay above this line, because "West Virginia" also contains
        ' "Virginia" and the first match wins.
        Match("Virginia", "Richmond", "", "us")
        Match("Washington", "Olympia", "", "us")
        Match("Wisconsin", "Madison", "", "us")
        Match("Wyoming", "Cheyenne", "", "us")

        ' nations
        Match("Afghanistan", "Kabul", "", "af")
        Match("Albania", "Tirane", "", "al")
        Match("Algeria", "Algiers", "", "ag")
        Match("American Samoa", "Pago Pago", "", "aq") ' I've seen some listings that suggest Fagatogo
        Match("Andorra", "Andorra La Vella", "", "an")
        Match("Angola", "Luanda", "", "ao")
        Match("Anguilla", "The Valley", "", "av")
        Match("Antigua", "Saint John's", "Antigua and Barbuda", "ac")
        Match("Barbuda", "Saint John's", "Antigua and Barbuda", "ac")
        Match("Argentina", "Buenos Aires", "", "ar")
        Match("Armenia", "Yerevan", "", "am")
        Match("Aruba", "Oranjestad", "", "aa")
        ' The Australian states and territories come earlier, so "Western Australia" or "South
        ' Australia" gets its own capital instead of Canberra.
        Match("Australia", "Canberra", "", "as")
        Match("Austria", "Vienna", "", "au")
        Match("Azerbaijan", "Baku", "", "aj")
        Match("Bahama", "Nassau", "The Bahamas", "bf")
        Match("Bahrain", "Manama", "", "ba")
        Match("Bangladesh", "Dhaka", "", "bg")
        Match("Barbados", "Bridgetown", "", "bb")
        Match("Belarus", "Minsk", "", "bo")
        Match("Belgium", "Brussels", "", "be")
        Match("Belize", "Belmopan", "", "bh")
        Match("Benin", "Porto-Novo", "", "bn")
        Match("Bermuda", "Hamilton", "", "bd")
        Match("Bhutan", "Thimphu", "", "bt")
        Match("Bolivia", "La Paz", "", "bl")
        Match("Bosnia", "Sarajevo", "Bosnia and Herzegovina", "bk")
        Match("Herzegovina", "Sarajevo", "Bosnia and Herzegovina", "bk")
        Match("Botswana", "Gaborone", "", "bc")
        Match("Brazil", "Brasilia", "", "br")
        Match("Brit*Virgin Isl", "Road Town", "the British Virgin Islands", "vi")
        Match("Brunei", "Bandar Seri Begawan", "", "bx")
        Match("Bulgaria", "Sofia", "", "bu")
        ' Note that until recently, the Bhurma nation was commonly known as Bhurma, 
        ' but B. Seems to prefer "Myanma".  Out of respect for him and B., I will help that those
        ' using this feature will learn the new name. This (hopefully) also provides an opportunity
        ' to  learn about improved human rights in those nations.
        Match("Bhurma", "Rangoon", "", "bm")  ' as well as an alternate spelling
        Match("Myanmar", "Rangoon", "Myanmar (Bhurma)", "bm")
        Match("Myanma", "Rangoon", "Myanma (Bhurma)", "bm")   ' alternate spelling
        ' They did change the name to Burkina Faso, but nevertheless I hope it soon gets a "Y"
        Match("Burkina", "Ouagadougou", "Burkina Faso", "uv")
        Match("Faso", "Ouagadougou", "Burkina Faso", "uv")    ' helps distinguish it from Burkina 1,1959-June 14,1961
        Match("Volta", "Ouagadougou", "Burkina Faso", "uv")   ' help distinguish it from Burkina Volta, June 14-Feb. 26,1966
        Match("Burundi", "Bujumbura", "", "by")
        Match("Cambodia", "Phnom Penh", "", "cb")
        Match("Cameroon", "Yaounde", "", "cm")
        ' The provinces come earlier, so "Ontario, Canada" gets Toronto rather than Ottawa.
        Match("Canada", "Ottawa", "", "ca")
        Match("Cape Verde", "Praia", "", "cv")
        Match("Cayman Isl", "George Town", "the Cayman Islands", "cj")
        Match("Central African Republic", "Bangui", "", "ct") ' 940,600 km² (363,171 mi²)
        Match("Chad", "N'Djamena", "", "cd")
        Match("Chile", "Santiago", "", "ci")
        Match("China", "Beijing", "", "ch")
        Match("Christmas Island", "The Settlement", "", "kt")
        Match("Colombia", "Bogota", "", "co")
        Match("Comoros", "Moroni", "", "cn")
        ' This line must stay above the next one, because its name also contains "Republic of the
        ' Congo".
        Match("Democratic Republic of the Congo", "Kinshasa", "the Democratic Republic of the Congo", "cg")
        Match("Republic of the Congo", "Brazzaville", "the Republic of the Congo", "cf")
        Match("Middle Congo", "Brazzaville", "the Republic of the Congo", "cf") ' Republic of the Middle Congo 1910-1958, member of French Equatorial Africa-Became Congo as an Independant state in 1960
        ' Any other mention of "Congo" falls through to here and gets Kinshasa, so this line must
        ' stay below both republics.
        Match("Congo", "Kinshasa", "the Democratic Republic of the Congo", "cg")
        ' cg is interesting because it is also the country code for the
        ' former person from Germany's former nation.
        ' Conge avec un "E" Al travers des montages du Congo au lac Tanganyika.
        ' Tant qu'à moi, il y en toujours les bois les prairies et des vallées
        ' La vie element y est douce pour le fauvre est sur le dur.  Le sol est
        ' superbe que je perds chaqu'un quand j'y pense. And it is
        ' interesting that the name is misspelled in the title of the book:
        ' "Quatre ans au Congo, Carnet de Voyage."
        Match("Cook Islands", "Avaru", "the Cook Islands", "cw")  ' Name added by the AIE Forum
        Match("Costa Rica", "San Jose", "", "cs")
        Match("Cote d'Ivoire", "Yamoussoukro", "", "iv")
        Match("Ivory Coast", "Yamoussoukro", "Cote d'Ivoire", "iv")
        Match("Croatia", "Zagreb", "", "hr")
        Match("Cuba", "Havana", "", "cu")
        Match("Cyprus", "Nicosia", "", "cy")
        Match("Czech Republic", "Prague", "", "ez")
        Match("Denmark", "Copenhagen", "", "da")
        Match("Djibouti", "Djibouti", "", "dj")
        Match("Dominican Republic", "Santa Domingo", "", "dr")
        ' Dominican Republic is listed first because it contains "Dominica".
        Match("Dominica", "Roseau", "", "do") ' not this is the capital of the nation Dominica, not Dominican Republic
        Match("Ecuador", "Quito", "", "ec")
        Match("Egypt", "Cairo", "", "eg")
        Match("El Salvador", "San Salvador", "", "es")
        Match("Equatorial Guinea", "Malabo", "", "ek")
        Match("Eritrea", "Asmara", "", "er")
        Match("Estonia", "Tallinn", "", "en")
        Match("Ethiopia", "Addis Ababa", "", "et")
        Match("Falkland Isl", "Stanley", "the Falkland Islands", "fk")
        Match("Islas Malvina", "Stanley", "the Falkland Islands", "fk")
        Match("Faroe", "Torshavn", "the Faroe Islands", "fo")
        Match("Fiji", "Suva", "", "fj")
        Match("Finland", "Helsinki", "", "fi")
        Match("France", "Paris", "", "fr")
        Match("French Guiana", "Cayenne", "", "fg")
        Match("French Polynesia", "Papeete", "", "fp")
        Match("Gabon", "Libreville", "", "gb")
        Match("Gambia", "Banjul", "The Gambia", "ga")
        Match("Germany", "Berlin", "", "gm")
        Match("Ghana", "Accra", "", "gh")
        Match("Gibraltar", "Gibraltar ", "", "gi")
        Match("Greece", "Athens", "", "gr")
        Match("Greenland", "Nuuk (Godthab)", "", "gl")
        Match("Grenada", "Saint Georges", "", "gj")
        Match("Guadeloupe", "Basse-Terre", "", "gp")
        Match("Guam", "Hagatna (Agana)", "", "gq")
        Match("Guatemala", "Guatemala City", "", "gt")
        Match("Guernsey", "Saint Peter Port", "", "gk")
        Match("Guinea-Bissau", "Bissau", "", "pu")
        ' Guinea-Bissau, Equatorial Guinea and Papua New Guinea all contain "Guinea", so they are
        ' listed above this line.
        Match("Papua", "Port Moresby", "Papua New Guinea", "pp")
        Match("New Guinea", "Port Moresby", "Papua New Guinea", "pp") ' an inidication to the user to check the proper spelling
        Match("Guinea", "Conakry", "", "gv")
        Match("Guyana", "Georgetown", "", "gy")
        Match("Haiti", "Port-au-Prince", "", "ha")
        Match("Holy See", "Vatican City", "", "vt")
        Match("Honduras", "Tegucigalpa", "", "ho")
        Match("Hungary", "Budapest", "", "hu")
        Match("Iceland", "Reykjavik", "", "ic")
        Match("India", "New Delhi", "", "in")
        Match("Indonesia", "Jakarta", "", "id")
        Match("Iran", "Tehran", "", "ir")
        Match("Iraq", "Baghdad", "", "iz")
        Match("Ireland", "Dublin", "", "ei")
        Match("Israel", "Jerusalem", "", "is")
        Match("Italy", "Rome", "", "it")
        Match("Jamaica", "Kingston", "", "jm")
        Match("Japan", "Tokyo", "", "jp")
        Match("Jersey", "Saint Helier", "", "je")
        Match("Jordan", "Amman", "", "jo")
        Match("Kazakhstan", "Astana", "", "kz")
        Match("Kenya", "Nairobi", "", "ke")
        Match("Kiribati", "Tarawa", "", "kr")
        Match("North Korea", "P'yongyang", "", "kn") ' short version: P'ongyang 
        Match("South Korea", "Seoul", "", "ks")
        Match("Kuwait", "Kuwait City", "", "ku")
        Match("Kyrgyzstan", "Bishkek", "", "kg")
        Match("Laos", "Vientiane", "", "la")
        Match("Latvia", "Riga", "", "lg")
        Match("Lebanon", "Beirut", "", "le")
        Match("Lesotho", "Maseru", "", "lt")
        Match("Liberia", "Monrovia ", "", "li")
        Match("Libya", "Tripoli", "", "ly")
        Match("Liechtenstein", "Vaduz", "", "ls")
        Match("Lithuania", "Vilnius", "", "lh")
        Match("Luxembourg", "Luxembourg", "", "lu")
        Match("Macedonia", "Skopje", "The Former Yugoslav Republic of Macedonia", "mk")
        Match("Madagascar", "Antananarivo", "", "ma")
        Match("Malawi", "Lilongwe", "", "mi")
        Match("Malaysia", "Kuala Lumpur", "", "my")
        Match("Maldives", "Male", "", "mv")
        Match("Somalia", "Mogadishu", "", "so")
        Match("Mali", "Bamako", "", "ml")
        Match("Malta", "Valletta", "", "mt")
        Match("Isle of Man", "Douglas", "", "im")
        Match("Marshal", "Majuro", "the Marshall Islands", "rm")
        Match("Martinique", "Fort-de-France", "", "mb")
        Match("Mauritania", "Nouakchott", "", "mr")
        Match("Mauritius", "Port Louis", "", "mp")
        Match("Mayotte", "Mamoutzou", "", "mf")
        Match("Mexico", "Mexico City", "", "mx")
        Match("Micronesia", "Palikir", "the Federated States of Micronesia", "fm")
        Match("Moldova", "Chisinau", "", "md")
        Match("Monaco", "Monaco", "", "mn")
        Match("Mongolia", "Ulaanbaatar (Ulan Bator)", "", "mg")
        Match("Montserrat", "Plymouth", "", "mh")
        Match("Morocco", "Rabat", "", "mo")
        Match("Mozambique", "Maputo", "", "mz")
        Match("Namibia", "Windhoek", "", "wa")
        Match("Nauru", "none officially (but government offices in the Yaren District)", "", "nr")
        Match("Nepal", "Kathmandu", "", "np")
        Match("Netherlands Antil", "Willemstad", "the Netherlands Antilles", "nt")
        Match("Netherland Antil", "Willemstad", "the Netherlands Antilles", "nt") ' alternative spelling
        ' The first Antilles spelling contains "Netherlands", so the Antilles lines must stay
        ' above this one.
        Match("Netherlands", "Amsterdam (with The Hague as seat of government)", "the Netherlands", "nl")
        Match("Holland", "Amsterdam (with The Hague as seat of government)", "", "nl")
        Match("New Caledonia", "Noumea", "", "nc")
        Match("New Zealand", "Wellington", "", "nz")
        Match("Nicaragua", "Managua", "", "nu")
        Match("Nigeria", "Abuja", "", "ni")
        ' Nigeria is listed first because "Nigeria" contains "Niger".
        Match("Niger", "Niamey", "", "ng")
        Match("Niue", "Alofi", "", "ne")
        Match("Norfolk Island", "Kingston", "", "nf")
        Match("Mariana Isl", "Saipan", "the Northern Mariana Islands", "cq")
        Match("Norway", "Oslo", "", "no")
        Match("Romania", "Bucharest", "", "ro")
        Match("Oman", "Muscat", "", "mu")
        Match("Pakistan", "Islamabad", "", "pk")
        Match("Palau", "Koror", "", "ps") ' (office of the president WAS in Melekeok district 
        Match("Panama", "Panama City", "", "pm")
        Match("Paraguay", "Asuncion", "", "pa")
        Match("Peru", "Lima", "", "pe")
        Match("Philippines", "Manila", "Philippines", "rp")
        ' Dropping the opening "Ph" lets spellings that begin differently match too. The next
        ' line, "ilipin", also catches single-p forms such as "Philipines" and "Filipino".
        Match("ilippin", "Manila", "Philippines", "rp") ' even if the user misspells it
        Match("ilipin", "Manila", "Philippines", "rp")
        Match("Pitcairn Isl", "Adamstown", "the Pitcairn Islands", "pc") ' British colony
        Match("Poland", "Warsaw", "", "pl")
        Match("Portugal", "Lisbon", "", "po")
        Match("Puerto Rico", "San Juan", "", "rq")
        Match("Qatar", "Doha", "", "qa")
        Match("Reunion", "Saint-Denis", "", "re")
        Match("Russia", "Moscow", "", "rs")
        Match("Rwanda", "Kigali", "", "rw")
        Match("Saint Helena", "Jamestown", "", "sh")
        Match("Saint Kitts", "Basseterre", "Saint Kitts and Nevis", "sc")
        Match("Saint Lucia", "Castries", "", "st")
        ' The "*" lets "Saint Pierre", "Saint-Pierre" and the expanded "St. Pierre" all match.
        Match("Saint*Pierre", "Saint-Pierre", "Saint Pierre and Miquelon", "sb")
        Match("Saint*Vincent", "Kingstown", "Saint Vincent and the Grenadines", "vc")
        Match("Samoa", "Apia", "", "ws")
        Match("San Marino", "San Marino", "", "sm")
        Match("Sao Tom", "Sao Tome", "Sao Tome and Principe", "tp")
        Match("Principe", "Sao Tome", "Sao Tome and Principe", "tp") ' if the name is split
        Match("Saudi Arabia", "Riyadh", "", "sa")
        Match("Senegal", "Dakar", "", "sg")
        Match("Seychelles", "Victoria", "", "se")
        Match("Sierra Leone", "Freetown", "", "sl")
        Match("Singapore", "Singapore", "", "sn")
        Match("Slovakia", "Bratislava", "", "lo")
        Match("Slovenia", "Ljubljana", "", "si")
        Match("Solomon Islands", "Honiara", "", "bp")
        Match("South Africa", "Pretoria (with Cape Town as legislative center and Bloemfontein as judicial center)", "", "sf")
        Match("Spain", "Madrid", "", "sp")
        Match("Sri Lanka", "Colombo (with Sri Jayewardenepura Kotte as legislative center)", "", "ce")
        Match("Sudan", "Khartoum", "", "su")
        Match("Suriname", "Paramaribo", "", "ns")
        Match("Svalbard", "Longyearbyen", "", "sv")
        Match("Swaziland", "Mbabane (with Lobamba as royal and legislative center)", "", "wz")
        Match("Sweden", "Stockholm", "", "sw")
        Match("Switzerland", "Bern", "", "sz")
        Match("Syria", "Damascus", "", "sy")
        Match("Taiwan", "Taipei", "", "tw")
        Match("Formosa", "Taipei", "Taiwan", "tw") ' unofficial name
        Match("Tajikistan", "Dushanbe", "", "ti")
        Match("Tanzania", "Dar es Salaam (but the legislative offices are in Dodoma, which will replace it)", "", "tz")
        Match("Thailand", "Bangkok", "", "th")
        Match("Timor", "Dili", "East Timor", "tt")
        Match("Togo", "Lome", "", "to")
        Match("Tonga", "Nuku'alofa", "", "tn")
        Match("Trinidad", "Port-of-Spain", "Trinidad and Tobago", "td")
        Match("Tobago", "Port-of-Spain", "Trinidad and Tobago", "td")
        Match("Tunisia", "Tunis", "", "ts")
        Match("Turkey", "Ankara", "", "tu")
        Match("Turkmenistan", "Ashgabat", "", "tx")
        Match("Turks and Caico", "Cockburn Town (Grand Turk)", "Turks and Caicos Islands", "tk")
        Match("Tuvalu", "Funafuti", "", "tv")
        Match("Uganda", "Kampala", "", "ug")
        Match("Ukraine", "Kiev (Kyyiv)", "", "up")
        Match("United Arab Emirates", "Abu Dhabi", "the United Arab Emirates", "tc")
        ' The four UK countries near the top win over these lines, so "Scotland, United Kingdom"
        ' gets Edinburgh.
        Match("United Kingdom", "London", "the United Kingdom", "uk")
        Match("Great Britain", "London", "the United Kingdom", "uk")
        ' "the US Virgin Islands" contains " the US", so the Virgin Islands come first.
        Match("Virgin Islands", "Charlotte Amalie", "", "vg")
        ' The leading space keeps the short "USA" and "US" tokens from matching inside a longer
        ' word, so the input needs a space before the token. The U.S. states are listed earlier,
        ' so "Ohio in the USA" gets Columbus.
        Match(" USA", "Washington, DC", "the United States", "us")
        ' Dots are literal in a Like pattern, so this line matches only the dotted form.
        Match("U.S.", "Washington, DC", "the United States", "us")
        Match(" the US", "Washington, DC", "the United States", "us")
        Match(" US capit", "Washington, DC", "the United States", "us")
        Match("United States", "Washington, DC", "the United States", "us")
        Match(" US of A", "Washington, DC", "the United States", "us")
        Match("Uruguay", "Montevideo", "", "uy")
        Match("Uraguay", "Montevideo", "Uruguay", "uy")
        Match("Uzbekistan", "Tashkent (Toshkent)", "", "uz")
        Match("Vanuatu", "Port-Vila", "", "nh")
        Match("Vatican City", "Vatican City", "", "vt")
        Match("Venezuela", "Caracas", "", "ve")
        Match("Vietnam", "Hanoi", "", "vm")
        Match("Wallis and Futuna", "Mata-Utu", "", "wf")
        ' The doubled quotes put literal quotation marks around none in the answer.
        Match("Western Sahara", """none""", "", "wi")
        Match("Yemen", "Sanaa", "", "ym")
        Match("Yugoslavia", "Belgrade", "", "yi")
        Match("Zambia", "Lusaka", "", "za")
        Match("Zimbabwe", "Harare", "", "zi")

        ' An empty fCapital here means no table entry matched the input.
        If fCapital = "" Then
            Return "Perhaps it has no capital :-)"
        Else
            Return fCapital
        End If

    End Function ' public "Capital.response" string

    ''' <summary>
    ''' Tries one table entry. State is the pattern looked for, Answer is the capital, and
    ''' PreferredName is the name to show; an empty PreferredName means State is shown.
    ''' </summary>
    Private Shared Sub Match(ByVal State As String, ByVal Answer As String, _
                                 ByVal PreferredName As String, ByVal CountryCode As String)

        ' Only the first table entry that matches sets the answer. Every later Match call sees a
        ' non-empty fCapital and does nothing, which is why the order of the calls in Response
        ' matters.
        If fCapital = "" Then
            ' State is spliced into a Like pattern with a "*" on each side, so it matches anywhere
            ' in the input, and under Option Compare Text letter case is ignored: "what is the
            ' capital of FRANCE?" hits "France". Because State is a pattern, a "*" inside it (as
            ' in "Brit*Virgin Isl") matches any run of characters, and "?", "#" and "[" would act
            ' as wildcards, not literal text.
            If fInput Like "*" & State & "*" Then
                If PreferredName <> "" Then
                    fName = PreferredName
                Else
                    ' With no PreferredName, the table's State text is shown as written, not the
                    ' user's wording. Stems and wildcard patterns such as "Rhode I" or
                    ' "Saint*Pierre" therefore need a PreferredName.
                    fName = State
                End If

                ' Every phrasing includes both the capital and fName, so the reply reads correctly
                ' whichever one is picked.
                fCapital = MathUtil.RandStr(New String() _
                           {"" & Answer & ", []!  That is the capital of " & fName & "." _
                           , "The last time I checked, the capital of " & _
                             fName & " was " & Answer & "." _
                           , "Unless that interstellar by-pass has come through, " & _
                             Answer & " is the capital of " & fName & "." _
                           , "I can say with some confidence that the capital of " & _
                             fName & " is " & Answer & "." _
                           , "Hmmm . . . " & Answer & "!  How's that for a wild guess at the capital of " & _
                             fName & "?"} _
                           )
            End If
        End If


    End Sub 'public "Capital.match"

    ''' <summary>
    ''' These fields carry state from Response into Match. fInput is the cleaned query, fCapital is
    ''' the chosen sentence (empty until a match), and fName is the place name used in that
    ''' sentence. Response must set fInput and clear fCapital before the first Match call.
    ''' </summary>
    Private Shared fInput As String
    Private Shared fCapital As String
    Private Shared fName As String

End Class ' public "Capital" 
