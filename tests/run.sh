#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Xvfb and Mono (README: Tests).
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/JALRADOR.Tests.vbproj -nologo -v q || exit 1
gcc -shared -fPIC -o stubs/libptyserial.so stubs/ptyserial.c -ldl || exit 1
out=tests/bin/Debug/net48
MONO_IOMAP=all LD_PRELOAD="$PWD/stubs/libptyserial.so" xvfb-run -a -s "-screen 0 1280x1024x24" \
  mono "$out/xunit.console.exe" "$out/JALRADOR.Tests.dll" -noshadow -parallel none | tee /tmp/jalrador-tests.log
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/echo "tests: $((\1-\3-\2)) passed, $((\3+\2)) failed"/p' /tmp/jalrador-tests.log | sh
exit "$rc"
