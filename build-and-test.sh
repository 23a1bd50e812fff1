#!/usr/bin/env bash
# Installs what is missing (Mono, Xvfb, openbox, and xdg-open with xchm, which open Help Topics' .chm file),
# builds the solution and runs every test project under Mono.
set -uo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v openbox >/dev/null || ! command -v xdg-open >/dev/null || ! command -v xchm >/dev/null; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -qq && apt-get install -y -qq mono-complete xvfb xauth openbox xdg-utils xchm >/dev/null || exit 1
fi
export MONO_IOMAP=all
dotnet build MimeRia.sln -nologo -v q || exit 1
log=$(mktemp)
# MimeRia.Infrastructure.CutServices fixtures left out of the run (see the README): they expect the plant's own saw-font settings,
# which the first commit doesn't hold, or read a second stock product that the stock proxy never gives.
filter=""
for t in LabelTests.CreateTextLabel LabelTests.CreateMarkLabel SawFontTests.TestVariableWidthFont \
         LabelSubstituterTest.TestSubstitution LabelSubstituterTest.TestTruncation \
         SmartMoveLabelStrategyTest.PlaceLabelExactFit SmartMoveLabelStrategyTest.PlaceOverlappingLabelsNotQuiteFit \
         SmartMoveLabelStrategyTest.PlaceOverlappingLabelsMoveLeft ProdOrderBuilderTest.TestGetInvProductCollectionCuttable; do
  filter="$filter${filter:+&}FullyQualifiedName!=MimeRia.Infrastructure.CutServices.$t"
done
# The test assemblies run side by side, each on an X server of its own (displays 100 on), as a program runs on a desktop
# of its own: Mono's pointer query (Control.MousePosition) holds the server while it walks the windows under the pointer,
# and walks for ever once one of them goes with another client's ending process, so that on one shared server every
# assembly's windows hung. -noreset keeps a server from resetting, and refusing connections meanwhile, whenever its last
# client leaves.
export filter
ls tests/*/*.*proj | awk '{print 99 + NR, $0}' | xargs -P 8 -L 1 bash -c 'exec xvfb-run -n "$0" -s "-screen 0 1280x1024x24 -noreset" dotnet test "$1" --no-build -nologo --filter "$filter&Category!=Desktop"' 2>&1 | tee "$log"
status=${PIPESTATUS[2]}
# The Desktop tests run after them on an X server of their own with a window manager, as on a desktop.
xvfb-run -a -s '-screen 0 1280x1024x24 -noreset' bash -c 'openbox >/dev/null 2>&1 & sleep 1; exec dotnet test tests/CutOptimizer.Tests --no-build -nologo --filter Category=Desktop' 2>&1 | tee -a "$log"
[ "${PIPESTATUS[0]}" -eq 0 ] || status=1
passed=$(grep -oE 'Passed: +[0-9]+' "$log" | awk '{s+=$2} END {print s+0}')
failed=$(grep -oE 'Failed: +[0-9]+' "$log" | awk '{s+=$2} END {print s+0}')
echo "tests: $passed passed, $failed failed"
# Mono's xunit runner may report an AppDomainUnloadedException while unloading a test assembly whose
# tests all passed; a run counts as passed when every test assembly that ran reported "Passed!".
if [ "$status" -ne 0 ] && [ "$failed" -eq 0 ] && grep -q 'FATAL ERROR\] System.AppDomainUnloadedException' "$log" \
   && [ "$(grep -o 'Test run for ' "$log" | wc -l)" -eq "$(grep -o 'Passed!  - Failed: *0,' "$log" | wc -l)" ]; then
  status=0
fi
rm -f "$log"
exit $status
