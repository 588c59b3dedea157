''' <summary>
''' Builds a lookup of time zones the first time it is asked for, then hands that same collection to
''' every caller. Each zone is a CCasovePasmo made from one pipe-joined string: a fixed four-digit
''' code, an offset in hours, a name fetched through TeldalinLNG.Lang.Text, and a daylight-saving
''' flag. Each zone is stored under the ID that the object reports. The cached field _CasovaPasma is
''' the only shared state. CasovaPasma fills it once and returns it after that, so whatever language
''' is in effect at the first call decides every name.
''' </summary>
Module TeldaLiaModule

#Region "Casové pásma"

    ''' <summary>
    ''' Stays Nothing until CasovaPasma is first called.
    ''' </summary>
    Private _CasovaPasma As SortedDictionary(Of String, CCasovePasmo) = Nothing
    ''' <summary>
    ''' Returns the zones as a SortedDictionary keyed by entry ID, so enumeration follows key order,
    ''' not offset or display name. Because the codes are zero-padded to four digits, string order
    ''' matches numeric order, e.g. "0090" before "0100".
    ''' </summary>
    Function CasovaPasma() As SortedDictionary(Of String, CCasovePasmo)
        ' The list is built only on the first call. Later calls reuse it, so names are localized
        ' in the language active at that first call.
        If _CasovaPasma Is Nothing Then
            ' Add throws ArgumentException on a key that is already present, so every entry's ID
            ' must be unique. Reusing a code stops the build at that entry.
            _CasovaPasma = New SortedDictionary(Of String, CCasovePasmo)
            ' One variable, it, is reused for every entry. The dictionary keeps the reference
            ' passed to Add, so pointing it at the next new object leaves earlier entries
            ' untouched. The field is assigned before the first Add. If Lang.Text, the constructor
            ' or Add throws partway through, later calls see a field that is not Nothing and
            ' return the entries added so far instead of building again.
            Dim it As CCasovePasmo


            ' Each entry is one pipe-separated string: four-digit code, offset in hours, localized
            ' display name, daylight-saving flag. A translated name containing "|" would add a
            ' field to the string.
            it = New CCasovePasmo("0010|-12,0|" & TeldalinLNG.Lang.Text(12430, "(UTC-12:00) Západní mezinárodní časová osa") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' Each line builds the object and inserts it, joined by the ':' statement separator.
            ' The key is read from it.ID after construction, so the object decides the key, not
            ' this line. Dropping the Add half would leave a zone built but never listed.
            it = New CCasovePasmo("0020|-11,0|" & TeldalinLNG.Lang.Text(12431, "(UTC-11:00) Koordinovaný světový čas-11") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' When the flag is the literal "|-", that literal supplies the separator before the
            ' flag, because the name is appended straight after the third "|". For "0030" the
            ' pieces join to "0030|-10,0|" + name + "|-", which the pipes divide into four fields.
            it = New CCasovePasmo("0030|-10,0|" & TeldalinLNG.Lang.Text(12432, "(UTC-10:00) Havajské ostrovy") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' The S flag is fetched through text 12434 and the J flag through 12451, the same IDs
            ' for every entry. A translation of either text that changes "|S" or "|J" changes the
            ' flag of every zone that uses it. The "|-" flag is a plain literal and is never
            ' translated.
            it = New CCasovePasmo("0040|-9,0|" & TeldalinLNG.Lang.Text(12433, "(UTC-09:00) Aljaška") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            ' Name text IDs rise by one per entry in list order and skip the two flag IDs. Alaska
            ' uses 12433 and this entry uses 12435, because 12434 is taken by the S flag.
            it = New CCasovePasmo("0050|-8,0|" & TeldalinLNG.Lang.Text(12435, "(UTC-08:00) Tichomoří (USA a Kanada)") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            ' This entry shares -8,0 with "0050". Only the ID used as the key has to be unique, so
            ' offsets and flags may repeat between entries.
            it = New CCasovePasmo("0060|-8,0|" & TeldalinLNG.Lang.Text(12436, "(UTC-08:00) Baja California") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0070|-7,0|" & TeldalinLNG.Lang.Text(12437, "(UTC-07:00) Horská oblast USA a Kanada") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0080|-7,0|" & TeldalinLNG.Lang.Text(12438, "(UTC-07:00) Chihuahua, La Paz, Mazatlan") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            ' The flag belongs to each entry, not to its offset. Arizona at -7,0 has "-", while
            ' "0070" and "0080" at the same offset carry S.
            it = New CCasovePasmo("0090|-7,0|" & TeldalinLNG.Lang.Text(12439, "(UTC-07:00) Arizona") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0100|-6,0|" & TeldalinLNG.Lang.Text(12440, "(UTC-06:00) Saskatchewan") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0110|-6,0|" & TeldalinLNG.Lang.Text(12441, "(UTC-06:00) Střední Amerika") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0120|-6,0|" & TeldalinLNG.Lang.Text(12442, "(UTC-06:00) Střed USA a Kanady") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0130|-6,0|" & TeldalinLNG.Lang.Text(12443, "(UTC-06:00) Guadalajara, Mexiko, Monterrey") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0140|-5,0|" & TeldalinLNG.Lang.Text(12444, "(UTC-05:00) Východ USA a Kanady") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0150|-5,0|" & TeldalinLNG.Lang.Text(12445, "(UTC-05:00) Bogota, Lima, Quito") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' Indiana shares -5,0 with the two entries above, and of those three only Bogota
            ' carries "-".
            it = New CCasovePasmo("0160|-5,0|" & TeldalinLNG.Lang.Text(12446, "(UTC-05:00) Indiana (východ)") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            ' Offsets are decimal hours written with a comma separator, and fractions are hour
            ' parts, not minutes. -4,5 is UTC-04:30, 3,5 is UTC+03:30 and 5,75 is UTC+05:45.
            it = New CCasovePasmo("0170|-4,5|" & TeldalinLNG.Lang.Text(12447, "(UTC-04:30) Caracas") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' Codes ascend with the offset, and -4,5 is below -4,0. So Caracas at "0170" comes
            ' before the -4,0 zones from "0180" to "0220".
            it = New CCasovePasmo("0180|-4,0|" & TeldalinLNG.Lang.Text(12448, "(UTC-04:00) Atlantik (Kanada)") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0190|-4,0|" & TeldalinLNG.Lang.Text(12449, "(UTC-04:00) Cuiabá") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' J marks zones whose summer falls in the southern half of the year (Santiago, Sydney,
            ' Auckland). S marks the northern ones, and "-" marks zones with no daylight saving.
            it = New CCasovePasmo("0200|-4,0|" & TeldalinLNG.Lang.Text(12450, "(UTC-04:00) Santiago") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            ' The name ID jumps from 12450 for Santiago to 12452 here, because 12451 is the J flag
            ' fetched on both lines.
            it = New CCasovePasmo("0210|-4,0|" & TeldalinLNG.Lang.Text(12452, "(UTC-04:00) Asunción") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0220|-4,0|" & TeldalinLNG.Lang.Text(12453, "(UTC-04:00) Georgetown, La Paz, Manaus, San Juan") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' The minus sign covers the fraction too: -3,5 is three and a half hours behind UTC,
            ' which matches the UTC-03:30 in the name.
            it = New CCasovePasmo("0230|-3,5|" & TeldalinLNG.Lang.Text(12454, "(UTC-03:30) Newfoundland") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0240|-3,0|" & TeldalinLNG.Lang.Text(12455, "(UTC-03:00) Buenos Aires") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0250|-3,0|" & TeldalinLNG.Lang.Text(12456, "(UTC-03:00) Salvador") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0260|-3,0|" & TeldalinLNG.Lang.Text(12457, "(UTC-03:00) Brazílie") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0270|-3,0|" & TeldalinLNG.Lang.Text(12458, "(UTC-03:00) Grónsko") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0280|-3,0|" & TeldalinLNG.Lang.Text(12459, "(UTC-03:00) Montevideo") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0290|-3,0|" & TeldalinLNG.Lang.Text(12460, "(UTC-03:00) Cayenne, Fortaleza") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0300|-2,0|" & TeldalinLNG.Lang.Text(12461, "(UTC-02:00) Střední Atlantik – starý čas") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0310|-2,0|" & TeldalinLNG.Lang.Text(12462, "(UTC-02:00) Koordinovaný světový čas-02") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0320|-1,0|" & TeldalinLNG.Lang.Text(12463, "(UTC-01:00) Azory") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0330|-1,0|" & TeldalinLNG.Lang.Text(12464, "(UTC-01:00) Kapverdy") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' A zero offset is written 0,0, and its name shows "(UTC)" with no hours. The numeric
            ' field and the hour text inside the name are separate strings, and nothing here
            ' checks that they agree, so editing one does not change the other.
            it = New CCasovePasmo("0340|0,0|" & TeldalinLNG.Lang.Text(12465, "(UTC) Střední čas, Dublin, Edinburgh, Londýn, Lisabon") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0350|0,0|" & TeldalinLNG.Lang.Text(12466, "(UTC) Monrovia, Reykjavík") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0360|0,0|" & TeldalinLNG.Lang.Text(12467, "(UTC) Casablanca") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            ' Four entries, "0340" to "0370", share 0,0. Two carry S and two carry "-", so a
            ' zone's flag cannot be told from its offset.
            it = New CCasovePasmo("0370|0,0|" & TeldalinLNG.Lang.Text(12468, "(UTC) Koordinovaný světový čas") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0380|1,0|" & TeldalinLNG.Lang.Text(12469, "(UTC+01:00) Praha, Bratislava, Budapešť, Bělehrad, Lublaň") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0390|1,0|" & TeldalinLNG.Lang.Text(12470, "(UTC+01:00) Sarajevo, Skopje, Varšava, Záhřeb") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0400|1,0|" & TeldalinLNG.Lang.Text(12471, "(UTC+01:00) Windhoek") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0410|1,0|" & TeldalinLNG.Lang.Text(12472, "(UTC+01:00) Brusel, Kodaň, Madrid, Paříž") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0420|1,0|" & TeldalinLNG.Lang.Text(12473, "(UTC+01:00) Západ střední Afriky") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0430|1,0|" & TeldalinLNG.Lang.Text(12474, "(UTC+01:00) Amsterdam, Berlín, Bern, Řím, Stockholm, Vídeň") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0440|2,0|" & TeldalinLNG.Lang.Text(12475, "(UTC+02:00) Východní Evropa") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            ' The ten zones from "0440" to "0530" share 2,0. Three of them, "0450", "0490" and
            ' "0510", carry "-", and the rest carry S.
            it = New CCasovePasmo("0450|2,0|" & TeldalinLNG.Lang.Text(12476, "(UTC+02:00) Káhira") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0460|2,0|" & TeldalinLNG.Lang.Text(12477, "(UTC+02:00) Helsinky, Kyjev, Riga, Sofie, Tallin, Vilnius") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0470|2,0|" & TeldalinLNG.Lang.Text(12478, "(UTC+02:00) Atény, Bukurešť") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0480|2,0|" & TeldalinLNG.Lang.Text(12479, "(UTC+02:00) Jeruzalém") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0490|2,0|" & TeldalinLNG.Lang.Text(12480, "(UTC+02:00) Tripolis") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0500|2,0|" & TeldalinLNG.Lang.Text(12481, "(UTC+02:00) Bejrút") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0510|2,0|" & TeldalinLNG.Lang.Text(12482, "(UTC+02:00) Harare, Pretoria") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0520|2,0|" & TeldalinLNG.Lang.Text(12483, "(UTC+02:00) Damašek") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0530|2,0|" & TeldalinLNG.Lang.Text(12484, "(UTC+02:00) Istanbul") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            ' Offsets step up to 3,0 here. The zones "0540" to "0580" share that offset, and only
            ' Oman carries S.
            it = New CCasovePasmo("0540|3,0|" & TeldalinLNG.Lang.Text(12485, "(UTC+03:00) Kuvajt, Rijád") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0550|3,0|" & TeldalinLNG.Lang.Text(12486, "(UTC+03:00) Bagdád") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0560|3,0|" & TeldalinLNG.Lang.Text(12487, "(UTC+03:00) Nairobi") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0570|3,0|" & TeldalinLNG.Lang.Text(12488, "(UTC+03:00) Omán") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0580|3,0|" & TeldalinLNG.Lang.Text(12489, "(UTC+03:00) Kaliningrad, Minsk") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' 3,5 is UTC+03:30, because positive offsets follow the same decimal-hour rule as
            ' negative ones.
            it = New CCasovePasmo("0590|3,5|" & TeldalinLNG.Lang.Text(12490, "(UTC+03:30) Teherán") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0600|4,0|" & TeldalinLNG.Lang.Text(12491, "(UTC+04:00) Abú Dhabi, Muskat") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0610|4,0|" & TeldalinLNG.Lang.Text(12492, "(UTC+04:00) Baku") & TeldalinLNG.Lang.Text(12434, "|S")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0620|4,0|" & TeldalinLNG.Lang.Text(12493, "(UTC+04:00) Jerevan") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0630|4,0|" & TeldalinLNG.Lang.Text(12494, "(UTC+04:00) Tbilisi") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0640|4,0|" & TeldalinLNG.Lang.Text(12495, "(UTC+04:00) Port Louis") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0650|4,0|" & TeldalinLNG.Lang.Text(12496, "(UTC+04:00) Moskva, Sant Petěrburg, Volgograd") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' 4,5 gives UTC+04:30, the one half-hour step between the 4,0 zones ending at "0650"
            ' and the 5,0 zones starting at "0670".
            it = New CCasovePasmo("0660|4,5|" & TeldalinLNG.Lang.Text(12497, "(UTC+04:30) Kábul") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0670|5,0|" & TeldalinLNG.Lang.Text(12498, "(UTC+05:00) Islámábád, Karáčí") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0680|5,0|" & TeldalinLNG.Lang.Text(12499, "(UTC+05:00) Ašchabád, Taškent") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' Two zones, "0690" and "0700", share 5,5, which is UTC+05:30.
            it = New CCasovePasmo("0690|5,5|" & TeldalinLNG.Lang.Text(12500, "(UTC+05:30) Bombay, Čennaj, Kalkata, Nové Dillí") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0700|5,5|" & TeldalinLNG.Lang.Text(12501, "(UTC+05:30) Šrí Džajawardenepúra") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' The codes step by 10 so that a zone can be inserted between neighbours without
            ' renumbering. "0705" sits between "0700" and "0710", so Kathmandu follows Sri Lanka
            ' in the list.
            it = New CCasovePasmo("0705|5,75|" & TeldalinLNG.Lang.Text(12502, "(UTC+05:45) Káthmándú") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' Name text IDs follow list position, not the code. Kathmandu at "0705" has 12502 and
            ' this line, "0710", has 12503, so the ID of "0705" is not derived from its code.
            it = New CCasovePasmo("0710|6,0|" & TeldalinLNG.Lang.Text(12503, "(UTC+06:00) Dháka") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0720|6,0|" & TeldalinLNG.Lang.Text(12504, "(UTC+06:00) Astana") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0730|6,0|" & TeldalinLNG.Lang.Text(12505, "(UTC+06:00) Jekatěrinburg") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' 6,5 is UTC+06:30. Together with 3,5, 4,5, 5,5, 5,75 and 9,5, it is one of the
            ' fractional offsets east of UTC.
            it = New CCasovePasmo("0740|6,5|" & TeldalinLNG.Lang.Text(12506, "(UTC+06:30) Rangún") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0750|7,0|" & TeldalinLNG.Lang.Text(12507, "(UTC+07:00) Novosibirsk") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0760|7,0|" & TeldalinLNG.Lang.Text(12508, "(UTC+07:00) Bangkok, Hanoj, Jakarta") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0770|8,0|" & TeldalinLNG.Lang.Text(12509, "(UTC+08:00) Peking, Čchung-čching, Hongkong, Urumqi") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0780|8,0|" & TeldalinLNG.Lang.Text(12510, "(UTC+08:00) Krasnojarsk") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0790|8,0|" & TeldalinLNG.Lang.Text(12511, "(UTC+08:00) Kuala Lumpur, Singapur") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0800|8,0|" & TeldalinLNG.Lang.Text(12512, "(UTC+08:00) Taipei") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0810|8,0|" & TeldalinLNG.Lang.Text(12513, "(UTC+08:00) Ulánbátar") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' Six zones, "0770" to "0820", share 8,0, and every one of them carries "-".
            it = New CCasovePasmo("0820|8,0|" & TeldalinLNG.Lang.Text(12514, "(UTC+08:00) Perth") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0830|9,0|" & TeldalinLNG.Lang.Text(12515, "(UTC+09:00) Soul") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0840|9,0|" & TeldalinLNG.Lang.Text(12516, "(UTC+09:00) Irkutsk") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0850|9,0|" & TeldalinLNG.Lang.Text(12517, "(UTC+09:00) Ósaka, Sapporo, Tokio") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0860|9,5|" & TeldalinLNG.Lang.Text(12518, "(UTC+09:30) Darwin") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' Darwin and Adelaide share 9,5 but differ in flag: Darwin above has "-", and this
            ' entry has J through text 12451.
            it = New CCasovePasmo("0870|9,5|" & TeldalinLNG.Lang.Text(12519, "(UTC+09:30) Adelaide") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0880|10,0|" & TeldalinLNG.Lang.Text(12520, "(UTC+10:00) Canberra, Melbourne, Sydney") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0890|10,0|" & TeldalinLNG.Lang.Text(12521, "(UTC+10:00) Brisbane") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0900|10,0|" & TeldalinLNG.Lang.Text(12522, "(UTC+10:00) Hobart") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0910|10,0|" & TeldalinLNG.Lang.Text(12523, "(UTC+10:00) Guam, Port Moresby") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0920|10,0|" & TeldalinLNG.Lang.Text(12524, "(UTC+10:00) Jakutsk") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0930|11,0|" & TeldalinLNG.Lang.Text(12525, "(UTC+11:00) Šalamounovy ostrovy, Nová Kaledonie") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0940|11,0|" & TeldalinLNG.Lang.Text(12526, "(UTC+11:00) Vladivostok") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' Fiji is the first of five entries at 12,0, and only Fiji and Auckland at "0980"
            ' carry J.
            it = New CCasovePasmo("0950|12,0|" & TeldalinLNG.Lang.Text(12527, "(UTC+12:00) Fidži") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0960|12,0|" & TeldalinLNG.Lang.Text(12528, "(UTC+12:00) Petropavlovsk-Kamčatskij - staré") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0970|12,0|" & TeldalinLNG.Lang.Text(12529, "(UTC+12:00) Magadan") & "|-") : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0980|12,0|" & TeldalinLNG.Lang.Text(12530, "(UTC+12:00) Auckland, Wellington") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            it = New CCasovePasmo("0990|12,0|" & TeldalinLNG.Lang.Text(12531, "(UTC+12:00) Koordinovaný světový čas+12") & "|-") : _CasovaPasma.Add(it.ID, it)
            ' With the next line, the list ends on two entries that share 13,0. The 101 codes from
            ' "0010" to "1010" in steps of 10, plus "0705", give 102 entries in the finished
            ' dictionary.
            it = New CCasovePasmo("1000|13,0|" & TeldalinLNG.Lang.Text(12532, "(UTC+13:00) Samoa") & TeldalinLNG.Lang.Text(12451, "|J")) : _CasovaPasma.Add(it.ID, it)
            ' The highest code is "1010", at UTC+13:00. Codes rise with the offset, so the list
            ' runs from UTC-12:00 to UTC+13:00.
            it = New CCasovePasmo("1010|13,0|" & TeldalinLNG.Lang.Text(12533, "(UTC+13:00) Nuku'alofa") & "|-") : _CasovaPasma.Add(it.ID, it)
        End If
        ' Every call returns the same instance, so a change made by one caller is seen by all
        ' later callers.
        Return _CasovaPasma
    End Function
#End Region

End Module
