#!/usr/bin/env bash
# Builds every part (programs into bin/, side by side) and runs every part's tests under Mono.
# Needs MariaDB with the database "pos" (db/setup.sh) and an X display (DISPLAY, e.g. Xvfb :99).
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
# The test projects, one per part; each builds its program (and the stand-ins in stubs/) through its references.
TESTS=(
  001_FacturaCR/tests/FacturaCR.Tests.vbproj
  002_DownloadGmail/tests/DownloadGmail.Tests.csproj
  003_Execute/tests/Execute.Tests.vbproj
  004_BackupUtility/tests/BackupUtility.Tests.vbproj
  005_Backup/tests/Backup.Tests.vbproj
  006_RevisorConsecutivos/tests/RevisorConsecutivos.Tests.vbproj
  007_PointOfSale/tests/PointOfSale.Tests.vbproj
)
XUNIT=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
status=0; passed=0; failed=0
for proj in "${TESTS[@]}"; do
  echo "== build $proj"
  if ! dotnet build "$proj" -nologo -v q -clp:ErrorsOnly; then status=1; failed=$((failed+1)); continue; fi
  dir=$(dirname "$proj")/bin/Debug/net48
  dll=$dir/$(basename "${proj%.*}").dll
  echo "== test $dll"
  # Mono's file dialogs remember the last folder in ~/.mono/mwf_config; one since deleted makes the next dialog hang.
  rm -f ~/.mono/mwf_config
  out=$(cd "$dir" && timeout 1200 mono "$XUNIT" "$(basename "$dll")" -parallel none -noshadow 2>&1); rc=$?
  echo "$out"
  t=$(echo "$out" | sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' | tail -1)
  if [ -n "$t" ]; then set -- $t; passed=$((passed+$1-$2-$3)); failed=$((failed+$2+$3)); else failed=$((failed+1)); fi
  [ $rc -eq 0 ] || status=1
done
echo "$passed passed, $failed failed"
exit $status
