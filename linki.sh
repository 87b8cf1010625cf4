#!/bin/sh
# Run by Directory.Build.targets in the build output folder on Linux (Mono).
# 1. Windows ignores the case of file names, and the program spells some of its files and folders in two ways
#    (Osoby and osoby, STREFY.TXT and strefy.txt, ...): the second spelling becomes a link to the first.
# 2. MONO_IOMAP turns the backslashes of the program's paths into slashes for files the runtime opens, but images
#    (New Bitmap, Image.FromFile) are opened by libgdiplus, which takes "<folder>\Astrolog.ico" as one file name
#    beside the output folder: such a name becomes a link to the file.
mkdir -p osoby Koment Opisy Obrazy_Pdf Zakres
for para in Osoby:osoby koment:Koment opisy:Opisy Obrazy_pdf:Obrazy_Pdf zakres:Zakres strefy.txt:STREFY.TXT \
    strefypl.txt:STREFYPL.TXT Standard.dat:standard.dat miasta.dat:Miasta.dat biezacy.dat:Biezacy.dat \
    Opis.Tra:Opis.tra Zakres/zakres.txt:Zakres.txt Zakres/zakres.old:Zakres.old; do
    nazwa=${para%%:*}
    cel=${para#*:}
    [ -e "$nazwa" ] || [ -L "$nazwa" ] || ln -s "$cel" "$nazwa"
done
folder=$(basename "$(pwd)")
for plik in Astrolog.ico ekran/* Kalendarz/* Gwiazdy/*; do
    [ -f "$plik" ] && ln -sfn "$folder/$plik" "../$folder\\$(echo "$plik" | tr / '\\')"
done
exit 0
