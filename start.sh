#!/usr/bin/env bash
# Starts Magazyn 3 on this machine: installs what it needs, builds it, prepares PostgreSQL and the
# company database, starts the SQL Server stand-in, writes the settings a run here needs, then runs
# the program under Mono. Settings can be changed with the variables below.
set -e
cd "$(dirname "$(readlink -f "$0")")"
PORT=${PORT:-14330}                      # the SQL Server stand-in's port on 127.0.0.1
BAZA=${BAZA:-CDN_Firma}                  # Optima's company database
OPTIMA=${OPTIMA:-$HOME/.optima}          # Optima's folder (the stand-in reads Serwer.txt there)
LOGI=${LOGI:-$HOME/magazyn3_log}         # "Folder plików LOG eksportu"
OPERATOR=${OPERATOR:-ADMIN}              # the auto-login operator of "Zapisz dokument"
HASLO=${HASLO:-admin}

command -v mono >/dev/null && command -v csharp >/dev/null || { apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete; }
dpkg -s fonts-liberation >/dev/null 2>&1 || { apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y fonts-liberation; }
dotnet build JKMagazyn3.sln -c Release -v q -nologo
stubs/SqlServer/run.sh "$BAZA" "$PORT"

mkdir -p "$OPTIMA" "$LOGI"
echo "127.0.0.1,$PORT" > "$OPTIMA/Serwer.txt"
csharp -r:JK_Bibliotekax_4/bin/Release/net48/JK_Bibliotekax_4.dll -e "
JK_Bibliotekax_4.JK_Rejestry.Rejestr_Program = \"JKMagazyn3\";
JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz(\"Serwer_Adres\", \"127.0.0.1,$PORT\", false);
JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz(\"Serwer_Baza\", \"$BAZA\", false);
JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz(\"Serwer_Login\", \"sa\", false);
JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz(\"Serwer_Haslo\", JK_Bibliotekax_4.Module_JK_Funkcje.JK_Kr(\"sa\", true, \"\"), false);
JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz(\"Sciezka_Optima\", \"$OPTIMA\", false);
JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz(\"Nakladka_Operator\", \"$OPERATOR\", false);
JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz(\"Nakladka_Haslo\", JK_Bibliotekax_4.Module_JK_Funkcje.JK_Kr(\"$HASLO\", true, \"\"), false);
JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz(\"Folder plików LOG eksportu\", \"$LOGI/\", false);"
FONTCONFIG_FILE="$PWD/fonts.conf" MONO_IOMAP=all exec mono src/bin/Release/net48/JKMagazyn3.exe "$@"
