#!/usr/bin/env bash
# A sample of the host weather program's installation, for tries and for the README.
#
#   stubs/sample/layout.sh TARGET
#
# lays out in TARGET, for the current year (the program works on Now.Year):
#   hote/Cipra.ini, hote/Cipra.mdb     the host program's settings and database
#   annees/<year>/                     raw weather and forecast files the stations delivered
#   normales/Normales.mdb              hourly normals, 2 sites
#   rapports/                          where the reports go
# and the program's own settings file, under $XDG_DATA_HOME (default TARGET/donnees), pointing at
# all this. The databases are SQLite files made from stubs/schemas (see stubs/dao.vb). Needs bash,
# awk, iconv and the sqlite3 command. Prints the environment to run the program with.
#
# Stations (group "Montérégie" and the single station "L'Île-d'Orléans" are selected):
#   Frelighsburg        data Jan 1 - Apr 30; one hour of 58.4 mm (high precipitation, logged),
#                       one hour 9 °C warmer than its neighbours (large variation, logged)
#   Mont-Saint-Hilaire  data Jan 1 - Apr 30 with faulty lines: a maximum of 87.3 °C (out of limits,
#                       interpolated), humidity 106.5 % (set to 100, logged), radiation -6.2 (set
#                       to 0, logged), a line left out, a blank line and a line with an empty field
#                       (each hour logged as missing and interpolated)
#   Dunham              in the group, has file names for the year but no file delivered
#   L'Île-d'Orléans     data Dec 30 of last year - Apr 30, no soil or leaf-wetness sensors (-991)
#   Compton             group "Estrie", file names for last year only
# Each delivered forecast covers the 5 days after the last observed hour, in UTC.
set -euo pipefail
export LC_ALL=C

if [ $# -ne 1 ]; then
    echo "usage: $0 TARGET" >&2
    exit 2
fi
schemas="$(cd "$(dirname "$0")/../schemas" && pwd)"
mkdir -p "$1"
target="$(cd "$1" && pwd)"
donnees="${XDG_DATA_HOME:-$target/donnees}"
year="$(date +%Y)"
leap=$(( (year % 4 == 0 && year % 100 != 0) || year % 400 == 0 ))
ndays=$(( 120 + leap ))   # January 1 to April 30

anneesdir="$target/annees/$year"
mkdir -p "$target/hote" "$anneesdir" "$target/normales" "$target/rapports"
rm -f "$target/hote/Cipra.mdb" "$target/normales/Normales.mdb"

# Text in Windows-1252 with CRLF line ends, as the host program on Windows writes its files.
ansi() { sed 's/$/\r/' | iconv -f UTF-8 -t WINDOWS-1252; }

# --- The host program's settings -----------------------------------------------------------
ansi > "$target/hote/Cipra.ini" <<EOF
[Identification]
Application=CIPRA
Code=13

[Préférences]
NormalesMétéo=1
PrécipÉlevéMAJMétéo=1
VariationMAJMétéo=1
EOF

# --- The host program's database -----------------------------------------------------------
{
    cat "$schemas/Cipra.sql"
    cat <<EOF
INSERT INTO Notes VALUES (11);
INSERT INTO Groupe VALUES (1, 'Montérégie'), (2, 'Capitale-Nationale'), (3, 'Estrie');
INSERT INTO StationMétéo VALUES
    (1, 'Frelighsburg',       45.05, -72.83, 152, -5),
    (2, 'Mont-Saint-Hilaire', 45.55, -73.15, 125, -5),
    (3, 'Dunham',             45.13, -72.80, 190, -5),
    (4, 'L''Île-d''Orléans',  46.90, -70.98,  20, -5),
    (5, 'Compton',            45.23, -71.82, 260, -5);
INSERT INTO StationParGroupe VALUES (1, 1), (1, 2), (1, 3), (2, 4), (3, 5);
INSERT INTO NomsFichiersDonnéesMétéo VALUES
    (1, $year - 1, 'Frelighsburg_meteo.txt', 'Frelighsburg.cip', 'Frelighsburg_prev.txt', 'Frelighsburg.prv', 'Normales.mdb'),
    (5, $year - 1, 'Compton_meteo.txt',      'Compton.cip',      'Compton_prev.txt',      'Compton.prv',      'Normales.mdb'),
    (1, $year, 'Frelighsburg_meteo.txt',       'Frelighsburg.cip',       'Frelighsburg_prev.txt',       'Frelighsburg.prv',       'Normales.mdb'),
    (2, $year, 'MontSaintHilaire_meteo.txt',   'MontSaintHilaire.cip',   'MontSaintHilaire_prev.txt',   'MontSaintHilaire.prv',   'Normales.mdb'),
    (3, $year, 'Dunham_meteo.txt',             'Dunham.cip',             'Dunham_prev.txt',             'Dunham.prv',             'Normales.mdb'),
    (4, $year, 'IleDOrleans_meteo.txt',        'IleDOrleans.cip',        'IleDOrleans_prev.txt',        'IleDOrleans.prv',        'Normales.mdb');
EOF
} | sqlite3 "$target/hote/Cipra.mdb"

# --- Normals: one row per hour of a leap year, per site -------------------------------------
{
    cat "$schemas/Normales.sql"
    cat <<'EOF'
INSERT INTO Notes VALUES (1);
INSERT INTO Site VALUES (1, 45.30, -73.10), (2, 46.85, -71.15);
WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 8784),
h AS (SELECT i, (i - 1) / 24 + 1 AS j, (i - 1) % 24 AS hr,
             date('2000-01-01', '+' || ((i - 1) / 24) || ' days') AS dt FROM n),
v AS (SELECT s.NoSite, h.*,
             6 + 16 * sin(2 * pi() * (j - 110) / 366) - 1.5 * (s.NoSite - 1)
               + (4 + 1.5 * sin(2 * pi() * (j - 80) / 366)) * cos(2 * pi() * (hr - 15) / 24) AS t
      FROM h, Site s)
INSERT INTO DonnéesHoraires
SELECT NoSite, i, CAST(strftime('%m', dt) AS INTEGER), CAST(strftime('%d', dt) AS INTEGER), hr,
       round(t + 1, 1), round(t - 1, 1),
       round(72 + 6 * cos(2 * pi() * (j - 15) / 366) + 12 * cos(2 * pi() * (hr - 4) / 24), 1),
       round(0.09 + 0.03 * sin(2 * pi() * (j - 150) / 366), 3)
FROM v ORDER BY NoSite, i;
EOF
} | sqlite3 "$target/normales/Normales.mdb"

# --- Raw weather files ---------------------------------------------------------------------
# One line an hour: year, day of year, hour x 100, station code, then max, min and mean air
# temperature (°C), relative humidity (%), precipitation (mm), rain start (HHMM, the hour itself
# when dry), solar radiation (kJ/m2), air temperature at 5 cm, soil temperature at 5, 10, 20 and
# 50 cm (°C), wind speed (km/h), wind direction (°), pressure (kPa), leaf wetness (relative index
# and minutes above the threshold), two unused fields; -991 = no sensor.
# faults: "doy:hour:what" with what = del (line left out), blank (empty line), or
# field=value,... (fields set) or +field=value,... (values added).
climat='
function leap(y) { return (y % 4 == 0 && y % 100 != 0) || y % 400 == 0 }
function f1(v,  s) { s = sprintf("%.1f", v); return s == "-0.0" ? "0.0" : s }
function clamp(v, a, b) { return v < a ? a : (v > b ? b : v) }
# Weather of hour h (local standard time) of day index d (0 = January 1), into w[].
function meteo(d, h,    t, c, ts, amp, diurne, wet, long, lever, rmax) {
    t = d + h / 24; c = d + 1 + off
    ts = 6 + 16 * sin(2 * PI * (c - 110) / 365) - froid
    amp = 4 + 1.5 * sin(2 * PI * (c - 80) / 365)
    diurne = cos(2 * PI * (h - 15) / 24)
    w["t"] = ts + 4 * sin(2 * PI * t / 5.3 + 1) + 2 * sin(2 * PI * t / 2.7 + 2) + amp * diurne
    wet = 2.2 * sin(2 * PI * t / 4.1 + 0.5) + 0.8 * sin(2 * PI * t / 1.3) - 1.6
    w["wet"] = wet
    w["p"] = wet > 0.1 ? int(wet * 8 + 0.5) / 10 : 0
    w["hr"] = clamp(78 - 12 * diurne + 6 * sin(2 * PI * t / 4.1 + 0.5), 35, 99)
    if (w["p"] > 0 && w["hr"] < 93) w["hr"] = 93 + w["p"]
    long = 12 + 3.5 * sin(2 * PI * (c - 80) / 365); lever = 12 - long / 2
    rmax = 900 + 850 * (1 + sin(2 * PI * (c - 80) / 365))
    w["rad"] = (h > lever && h < lever + long) ? rmax * sin(PI * (h - lever) / long) : 0
    if (w["p"] > 0) w["rad"] *= 0.3
    w["ts"] = ts; w["diurne"] = diurne
    w["vent"] = clamp(9 + 5 * sin(2 * PI * (h - 9) / 24) + 4 * sin(2 * PI * t / 3.7), 0, 60)
    w["dir"] = 250 + 70 * sin(2 * PI * t / 3.7 + 1); if (w["dir"] >= 360) w["dir"] -= 360
    w["pres"] = 101.3 - 1.2 * sin(2 * PI * t / 5.3 + 1) - 0.4 * (w["p"] > 0)
}
BEGIN { PI = atan2(0, -1) }
'
meteo_brut() {  # file code off froid before sensors faults
    awk -v an="$year" -v nj="$ndays" -v code="$2" -v off="$3" -v froid="$4" -v avant="$5" \
        -v capteurs="$6" -v fautes="$7" "$climat"'
    BEGIN {
        nf = split(fautes, fl, " ")
        for (d = -avant; d < nj; d++) {
            y = d < 0 ? an - 1 : an
            doy = d < 0 ? 365 + leap(an - 1) + d + 1 : d + 1
            for (h = 0; h < 24; h++) {
                meteo(d, h)
                v[1] = y; v[2] = doy; v[3] = h * 100; v[4] = code
                v[5] = f1(w["t"] + 0.4); v[6] = f1(w["t"] - 0.4); v[7] = f1(w["t"])
                v[8] = f1(w["hr"]); v[9] = f1(w["p"])
                v[10] = w["p"] > 0 ? ((h + 23) % 24) * 100 + 20 : h * 100
                v[11] = f1(w["rad"]); v[17] = f1(w["vent"]); v[18] = f1(w["dir"]); v[19] = f1(w["pres"])
                if (capteurs == "tous") {
                    v[12] = f1(w["t"] - 0.7)
                    v[13] = f1(1.0 + 0.4 * w["ts"] + 0.8 * cos(2 * PI * (h - 16) / 24))
                    v[14] = f1(1.2 + 0.35 * w["ts"] + 0.4 * cos(2 * PI * (h - 17) / 24))
                    v[15] = f1(1.5 + 0.3 * w["ts"] + 0.15 * cos(2 * PI * (h - 18) / 24))
                    v[16] = f1(2.5 + 0.2 * w["ts"])
                    mouille = w["p"] > 0 || w["hr"] >= 92 ? 2 : (w["hr"] >= 88 ? 1 : 0)
                    v[20] = sprintf("%.2f", mouille / 2); v[21] = mouille * 30
                } else {
                    v[12] = v[13] = v[14] = v[15] = v[16] = v[20] = v[21] = -991
                }
                v[22] = v[23] = -991
                quoi = ""
                for (k = 1; k <= nf; k++) {
                    split(fl[k], p, ":")
                    if (p[1] == doy && p[2] == h * 100 && y == an) quoi = p[3]
                }
                if (quoi == "del") continue
                if (quoi == "blank") { printf "\r\n"; continue }
                if (quoi != "") {
                    ajout = substr(quoi, 1, 1) == "+"; if (ajout) quoi = substr(quoi, 2)
                    nc = split(quoi, ch, ",")
                    for (k = 1; k <= nc; k++) {
                        split(ch[k], kv, "=")
                        v[kv[1]] = ajout ? f1(v[kv[1]] + kv[2]) : kv[2]
                    }
                }
                ligne = v[1]; for (k = 2; k <= 23; k++) ligne = ligne "," v[k]
                printf "%s\r\n", ligne
            }
        }
    }' > "$anneesdir/$1"
}

# Raw forecast: 7 header lines, then one line an hour, in UTC: year, month, day, hour,
# temperature (°C), opacity (tenths of sky), probability of precipitation (%), precipitation
# (mm), relative humidity (%), wind speed (km/h).
prev_brut() {  # file station off froid
    awk -v an="$year" -v nj="$ndays" -v station="$2" -v off="$3" -v froid="$4" "$climat"'
    BEGIN {
        split("31 28 31 30 31 30 31 31 30 31 30 31", lm, " "); lm[2] += leap(an)
        debut = nj * 24 + 5          # hour after the last observation, local time -5 h -> UTC
        printf "Previsions meteo horaires\r\nStation: %s\r\n", station
        printf "Heures: UTC\r\nPeriode: 5 jours\r\n"
        printf "annee,mois,jour,heure,temp (C),opacite (0-10),prob. precip. (%%),precip. (mm),hum. rel. (%%),vent (km/h)\r\n"
        printf "\r\n----\r\n"
        for (k = 0; k < 120; k++) {
            u = debut + k; d = int(u / 24); hu = u % 24
            m = 1; j = d + 1; while (j > lm[m]) { j -= lm[m]; m++ }
            meteo(int((u - 5) / 24), (u - 5) % 24)
            opa = clamp(int(5 + 3 * w["wet"] + 0.5), 0, 10)
            prob = clamp(int((50 + 30 * w["wet"]) / 10 + 0.5) * 10, 0, 100)
            printf "%d,%d,%d,%d,%d,%d,%d,%s,%d,%d\r\n", an, m, j, hu, int(w["t"] + (w["t"] < 0 ? -0.5 : 0.5)),
                opa, prob, f1(w["p"]), int(w["hr"] + 0.5), int(w["vent"] + 0.5)
        }
    }' > "$anneesdir/$1"
}

rm -f "$anneesdir"/*_meteo.txt "$anneesdir"/*_prev.txt "$anneesdir"/*.cip "$anneesdir"/*.prv
meteo_brut Frelighsburg_meteo.txt 101 0 0 0 tous \
    "75:1500:9=58.4,10=1420,8=98.0 40:1100:+5=9,6=9,7=9"
meteo_brut MontSaintHilaire_meteo.txt 102 2 -0.5 0 tous \
    "20:800:5=87.3 30:400:8=106.5 31:2200:11=-6.2 50:1300:del 60:200:blank 65:1000:5="
meteo_brut IleDOrleans_meteo.txt 103 5 2.5 2 aucun ""
prev_brut Frelighsburg_prev.txt Frelighsburg 0 0
prev_brut MontSaintHilaire_prev.txt Mont-Saint-Hilaire 2 -0.5
prev_brut IleDOrleans_prev.txt "Ile d'Orleans" 5 2.5

# --- The program's own settings --------------------------------------------------------------
# ModuleGénéral puts them in LocalApplicationData\TORLELIN\CipraPommierAutomatique. Under Mono,
# LocalApplicationData is $XDG_DATA_HOME; with MONO_IOMAP=all the backslash is a folder separator,
# without it a character of the folder name, so that name is made a link to the same folder.
mkdir -p "$donnees/TORLELIN/CipraPommierAutomatique"
donnees="$(cd "$donnees" && pwd)"
reglages="$donnees/TORLELIN/CipraPommierAutomatique"
ln -sfn TORLELIN/CipraPommierAutomatique "$donnees/TORLELIN\\CipraPommierAutomatique"
{
    printf '[Identification]\nApplication=CipraPommierAutomatique\nCode=1\n\n'
    printf '[Dossiers]\nDossierCipraIniEtCipraMdb=%s\nDossierPrincipalAnnées=%s\nDossierFichNormales=%s\n\n' \
        "$target/hote" "$target/annees" "$target/normales"
    printf '[Groupes stations météo]\nGroupeStationsMétéo1=Montérégie\n\n'
    printf "[Stations météo]\nStationMétéo1=L'Île-d'Orléans\n\n"
    printf '[Rapport synthèse]\n'
    for i in $(seq 1 13); do printf 'Insecte%d=1\n' "$i"; done
    for i in 1 2 3; do printf 'Maladie%d=1\n' "$i"; done
    for i in 1 2; do printf 'Autre%d=1\n' "$i"; done
    printf 'DossierEtNomFichier=%s\n\n' "$target/rapports/RapportSynthese.txt"
    printf '[Rapport météo]\n'
    for i in $(seq 1 8); do printf 'DonnéeMétéo%d=1\n' "$i"; done
    printf 'DossierEtNomFichier=%s\n' "$target/rapports/RapportMeteo.txt"
} | iconv -f UTF-8 -t WINDOWS-1252 > "$reglages/CipraPommierAutomatique.ini"

printf 'XDG_DATA_HOME=%q MONO_IOMAP=all\n' "$donnees"
