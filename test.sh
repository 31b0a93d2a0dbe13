#!/usr/bin/env bash
# Builds the projects that compile (by name) and runs every test assembly under Mono and Xvfb.
# Prints the runner's summary of each assembly and one closing line: "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
export PATH="$PWD/stubs/Lame:$PWD/stubs/Notepad:$PWD/stubs/Explorer:$PWD/stubs/InternetExplorer:$PATH"
projects=(
  004_LicenseParser/src/LicenseParser.csproj
  tests/LicenseParser.Tests/LicenseParser.Tests.csproj
  001_AudioConvert/src/AudioConvert.csproj
  tests/AudioConvert.Tests/AudioConvert.Tests.csproj
  stubs/Microsoft.VisualBasic.Compatibility/Microsoft.VisualBasic.Compatibility.csproj
  stubs/Microsoft.VisualBasic.PowerPacks/Microsoft.VisualBasic.PowerPacks.csproj
  stubs/Scripting/Scripting.csproj
  stubs/ADODB/ADODB.csproj
  stubs/ADOX/ADOX.csproj
  stubs/AxWMPLib/AxWMPLib.csproj
  stubs/Treeview/Treeview.csproj
  stubs/Pridelio.Shared/Pridelio.Shared.csproj
  stubs/Pridelio.ActivationTool/Pridelio.ActivationTool.csproj
  stubs/CommunicationPlatform/CommunicationPlatform.csproj
  stubs/ScreenTransfer/ScreenTransfer.csproj
  stubs/PcStudent/PcStudent.csproj
  005_Watch2/src/Watch2.csproj
  tests/Watch2.Tests/Watch2.Tests.csproj
  002_Config/src/Config.vbproj
  tests/Config.Tests/Config.Tests.vbproj
  003_Lab100GUI/src/Lab100GUI.vbproj
  tests/Lab100GUI.Tests/Lab100GUI.Tests.vbproj
)
stubs/native/setup.sh || exit 1
if [ "$(id -u)" -eq 0 ]; then stubs/msu/start-msu.sh || exit 1; fi
for p in "${projects[@]}"; do
  dotnet build -c Release -nologo -v q "$p" || exit 1
done
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# The session-window tests leave the program's globals (sessions, seats, menus) as a teacher
# leaves them: each of these classes runs in a runner of its own, the rest of its assembly in another.
own=(
  Lab100GUI.Tests.MethodTests
  Lab100GUI.Tests.SourceRecorderTests
  Lab100GUI.Tests.StudentPanelTests
  Lab100GUI.Tests.ExamTests
  Lab100GUI.Tests.LibraryTests
  Lab100GUI.Tests.ClassroomCallTests
  Lab100GUI.Tests.MainMenuTests
  Lab100GUI.Tests.StudentFilesTests
  Lab100GUI.Tests.PcStudentTests
)
passed=0 failed=0
run() { # run <dir> <assembly> [runner filters]
  local dir=$1 name=$2 xml log sum; shift 2
  xml=$(mktemp) log=$(mktemp)
  # The result is the runner's report: Mono may still end it with an error from a finalizer of a
  # window that a test left open, after the summary is printed and at times before the XML is written.
  (cd "$dir" && timeout 900 xvfb-run -a mono "$runner" "$name.dll" -noappdomain -verbose -xml "$xml" "$@") 2>&1 | tee "$log"
  sum=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$log" | tail -1 | tr -dc '0-9 ')
  if grep -q '<assembly ' "$xml"; then
    passed=$((passed + $(grep -o 'passed="[0-9]*"' "$xml" | head -1 | tr -dc 0-9)))
    failed=$((failed + $(grep -o 'failed="[0-9]*"' "$xml" | head -1 | tr -dc 0-9)))
    failed=$((failed + $(grep -o 'errors="[0-9]*"' "$xml" | head -1 | tr -dc 0-9)))
  elif [ -n "$sum" ]; then
    set -- $sum
    passed=$((passed + $1 - $2 - $3 - $4)) failed=$((failed + $2 + $3))
  else
    echo "$name $*: the runner ended without a result" >&2; failed=$((failed + 1))
  fi
  rm -f "$xml" "$log"
}
for p in "${projects[@]}"; do
  case "$p" in tests/*) ;; *) continue ;; esac
  name=$(basename "$p"); name=${name%.*}
  dir=$(dirname "$p")/bin/Release/net48
  filters=()
  for c in "${own[@]}"; do [[ $c == $name.* ]] && filters+=(-noclass "$c"); done
  run "$dir" "$name" "${filters[@]}"
  for c in "${own[@]}"; do [[ $c == $name.* ]] && run "$dir" "$name" -class "$c"; done
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
