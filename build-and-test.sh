#!/usr/bin/env bash
# Builds the whole solution and runs the tests under Mono (windows under Xvfb), the test classes split into four
# groups that run side by side, each in its own process and on its own display.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build ObneZo.slnx -c Release -v q -nologo -clp:ErrorsOnly
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=tests/ObneZo.Tests/bin/Release
groups=4
rm -f TestResults*.xml TestResults*.log
# The classes that hold tests, in file order, dealt round the groups.
mapfile -t classes < <(python3 - <<'PY'
import glob, re
for f in sorted(glob.glob("tests/ObneZo.Tests/*.vb")):
    parts = re.split(r"(?m)^\s*Public (?:NotInheritable )?Class (\w+)", open(f, encoding="utf-8-sig").read())
    for i in range(1, len(parts), 2):
        if re.search(r"<(Fact|Theory)\b", parts[i + 1]):
            print(parts[i])
PY
)
# Stops process $1 and its children, the children first.
kill_tree() {
  local c
  for c in $(pgrep -P "$1"); do kill_tree "$c"; done
  kill -KILL "$1" 2>/dev/null || true
}
# Runs group $1 with the classes that follow. A test still running after 20 minutes waits on a web service call that
# Mono's client never completes (seen on two busy cores): the group is stopped, the test named, and the group run once more.
run_group() {
  local g=$1 p hung
  shift
  for try in 1 2; do
    xvfb-run -a -n $((90 + 20 * g)) mono "$runner" "$out/ObneZo.Tests.dll" -noshadow -parallel none -xml "TestResults.$g.xml" "$@" >"TestResults.$g.log" 2>&1 &
    p=$!
    while kill -0 "$p" 2>/dev/null; do
      if hung=$(grep -m1 -oE "Long Running Test\] '[^']*', Elapsed: 00:[2-5][0-9]" "TestResults.$g.log" 2>/dev/null); then
        echo "group $g stopped (try $try): $hung"
        kill_tree "$p"
        wait "$p" || true
        continue 2
      fi
      sleep 10
    done
    wait "$p"
    return
  done
  return 1
}
pids=()
for ((g = 0; g < groups; g++)); do
  args=()
  for ((i = g; i < ${#classes[@]}; i += groups)); do args+=(-class "ObneZo.Tests.${classes[i]}"); done
  run_group "$g" "${args[@]}" &
  pids+=($!)
  sleep 3
done
rc=0
for p in "${pids[@]}"; do wait "$p" || rc=1; done
python3 - <<'PY'
import glob, xml.etree.ElementTree as ET
n = {"passed": 0, "failed": 0, "skipped": 0}
for f in sorted(glob.glob("TestResults.*.xml")):
    a = ET.parse(f).getroot().find("assembly")
    for k in n:
        n[k] += int(a.get(k))
    n["failed"] += int(a.get("errors", 0))
    for t in a.iter("test"):
        if t.get("result") == "Fail":
            m, st = t.find("failure/message"), t.find("failure/stack-trace")
            print(f"FAILED {t.get('name')}: {(m.text or '').strip()[:2000] if m is not None else ''}")
            print("\n".join((st.text or "").strip().splitlines()[:8]) if st is not None else "")
print(f"tests: {n['passed']} passed, {n['failed']} failed, {n['skipped']} skipped ({len(glob.glob('TestResults.*.xml'))} groups)")
PY
if [ "$(ls TestResults.*.xml 2>/dev/null | wc -l)" -ne "$groups" ]; then
  echo "a test group wrote no results"; tail -n 40 TestResults.*.log; rc=1
fi
exit $rc
