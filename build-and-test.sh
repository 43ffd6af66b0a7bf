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
# The processor time, in ticks, that process $1 and its children have used.
ticks() {
  local c t
  t=$(awk '{print $14 + $15}' "/proc/$1/stat" 2>/dev/null || echo 0)
  for c in $(pgrep -P "$1"); do t=$((t + $(ticks "$c"))); done
  echo "$t"
}
# Runs group $1 with the classes that follow, each try on the classes that no earlier try finished. Mono hangs now and
# then on two busy cores: in a web service call whose answer its client never takes, or in unloading the tests' app
# domain after the last class. When a try names no new test and uses less than 2 s of processor time for 3 minutes (a
# slow test works all along), names none for 15 minutes, or is still there a minute after its last class, it is
# stopped (the processes it started, so a run of another checkout beside it goes on) and the next try takes the
# classes left, the hung one again. A try that found no display counts as not run.
run_group() {
  local g=$1 p c n ended seen last used cpu busy try todo
  shift
  for try in 1 2 3 4 5 6; do
    todo=()
    for c in "$@"; do
      grep -aqs "\"testCollectionFinished\".*\"Test collection for ObneZo.Tests.$c\"" "TestResults.$g".*.log ||
        todo+=(-class "ObneZo.Tests.$c")
    done
    [ ${#todo[@]} -eq 0 ] && return
    xvfb-run -a -n $((90 + 20 * g)) mono "$runner" "$out/ObneZo.Tests.dll" -noshadow -parallel none -json "${todo[@]}" \
      >"TestResults.$g.$try.log" 2>&1 &
    p=$!
    seen=0 last=$SECONDS cpu=0 busy=$SECONDS
    while kill -0 "$p" 2>/dev/null; do
      n=$(grep -ac '{"message":"test' "TestResults.$g.$try.log" 2>/dev/null || true)
      ended=$(grep -ac '{"message":"testCollectionFinished"' "TestResults.$g.$try.log" 2>/dev/null || true)
      used=$(ticks "$p")
      ((used - cpu >= 200)) && cpu=$used busy=$SECONDS
      if [ "$n" != "$seen" ]; then
        seen=$n last=$SECONDS
      elif ((SECONDS - last > (ended == ${#todo[@]} / 2 ? 60 : 900) || (SECONDS - last > 180 && SECONDS - busy > 180))); then
        echo "group $g stopped (try $try) after: $(grep -a '{"message":"test' "TestResults.$g.$try.log" | tail -n 1 | cut -c1-300)"
        for c in $(pgrep -x -P "$p" mono); do kill_tree "$c"; done
        break
      fi
      sleep 10
    done
    wait "$p" || true
    if grep -aqs "Could not open display" "TestResults.$g.$try.log"; then
      echo "group $g found no display (try $try)"
      mv "TestResults.$g.$try.log" "TestResults-nodisplay.$g.$try.log"
    fi
  done
}
pids=()
for ((g = 0; g < groups; g++)); do
  args=()
  for ((i = g; i < ${#classes[@]}; i += groups)); do args+=("${classes[i]}"); done
  run_group "$g" "${args[@]}" &
  pids+=($!)
  sleep 3
done
for p in "${pids[@]}"; do wait "$p"; done
# The results from the logs: a test run again in a later try counts with its last result; a test that started and
# ended with no result (its try stopped or crashed), or a class with no end, fails the run.
python3 - "${classes[@]}" <<'PY'
import glob, json, re, sys
result, done = {}, set()
for f in sorted(glob.glob("TestResults.*.*.log"), key=lambda f: [int(x) for x in re.findall(r"\d+", f)]):
    running = None
    for line in open(f, encoding="utf-8-sig", errors="replace"):
        at = line.find('{"message":"test')
        if at < 0:
            continue
        m = json.loads(line[at:])
        kind = m["message"]
        if kind == "testStarting":
            running = m["testName"]
            result[running] = ("hung", "no result: its try was stopped or ended")
        elif kind in ("testPassed", "testFailed", "testSkipped") and running:
            text = "\n".join(m.get(k) or "" for k in ("errorMessages", "stackTraces", "reason")).strip()
            result[running] = (kind[4:].lower(), text)
            running = None
        elif kind == "testCollectionFinished":
            done.add(m["collectionName"].split(".")[-1])
n = {k: sum(1 for r, _ in result.values() if r == k) for k in ("passed", "failed", "skipped", "hung")}
for name, (r, text) in sorted(result.items()):
    if r in ("failed", "hung"):
        print(f"FAILED {name}: {text[:2500]}")
missing = [c for c in sys.argv[1:] if c not in done]
for c in missing:
    print(f"no end of the test class {c}")
print(f"tests: {n['passed']} passed, {n['failed'] + n['hung']} failed, {n['skipped']} skipped")
sys.exit(1 if n["failed"] + n["hung"] or missing else 0)
PY
