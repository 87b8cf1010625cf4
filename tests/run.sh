#!/usr/bin/env bash
# Builds the tests and runs each test class in a process of its own, from the test output folder (the program
# reads its files from Application.StartupPath): the program keeps its state in module globals and open files,
# so one class's charts and windows must not meet another's. Closes with "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
dotnet build tests/AstrologTests -nologo -v q || exit 1
cd tests/AstrologTests/bin/Debug/net48
# The program is Polish: its Chr, Asc and FileGet take the Polish code page (1250) from the culture.
export MONO_IOMAP=all LANG=pl_PL.UTF-8
wynik=$(mktemp)
passed=0
failed=0
for klasa in $(sed -n 's/^Public Class \([A-Za-z]*Tests\).*/\1/p' ../../../*.vb | sort); do
    timeout 600 xvfb-run -a mono xunit.console.exe AstrologTests.dll -parallel none -class "AstrologTests.$klasa" > "$wynik" 2>&1
    kod=$?
    cat "$wynik"
    liczby=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' "$wynik" | tail -1)
    if [ -z "$liczby" ]; then
        echo "$klasa: no result (exit $kod)"
        failed=$((failed + 1))
        continue
    fi
    read -r razem bledy nieudane <<< "$liczby"
    passed=$((passed + razem - bledy - nieudane))
    failed=$((failed + bledy + nieudane))
done
rm -f "$wynik"
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
