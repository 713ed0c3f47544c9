#!/usr/bin/env bash
# Installs what a new machine lacks, builds every project of GalviVo.slnx and runs every test assembly
# under Mono and Xvfb with the xunit console runner. Prints "P passed, F failed"; exits non-zero on a
# build error or a failed test.
set -u
cd "$(dirname "$0")"
root=$(pwd)
export PATH="$PATH:/usr/sbin:/sbin"

need=""
for c in mono xvfb-run socat gcc cupsd; do command -v $c >/dev/null 2>&1 || need=yes; done
[ -e /usr/lib/mono/4.5/Facades/System.Runtime.dll ] || need=yes
if [ -n "$need" ]; then
  apt-get update >/dev/null && DEBIAN_FRONTEND=noninteractive apt-get install -y mono-devel \
    libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil libmono-system-configuration4.0-cil \
    libmono-system-xml-linq4.0-cil libmono-system-runtime4.0-cil libgdiplus libasound2 xvfb xauth socat gcc cups cups-pdf \
    >/dev/null || { echo "install failed"; exit 1; }
fi

# The printer's stand-in: a CUPS queue that prints to PDF, so that print previews have a printer.
# A scheduler that is still starting refuses the queue, so wait until it answers. Only an answer tells that
# one runs: a scheduler that was killed can linger as a zombie that pgrep still finds.
lpstat -r 2>/dev/null | grep -q "is running" || cupsd
for i in $(seq 100); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpadmin -d PDF
lpstat -d 2>/dev/null | grep -q PDF || { echo "no PDF printer queue"; tail -5 /var/log/cups/error_log 2>/dev/null; }

# The serial line's stand-in needs the modem-line shim (stubs/ptyshim).
if [ -f stubs/ptyshim/ptyshim.c ]; then
  gcc -shared -fPIC -o stubs/ptyshim/ptyshim.so stubs/ptyshim/ptyshim.c -ldl || exit 1
fi

dotnet build GalviVo.slnx -nologo -v q -clp:ErrorsOnly || { echo "build failed"; exit 1; }

runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
# The sound device's stand-in: ALSA plays into a file (stubs/alsa/asoundrc).
export HOME=$(mktemp -d)
cp stubs/alsa/asoundrc "$HOME/.asoundrc"
export MONO_IOMAP=all SOUND_OUT="$HOME/sound-out.raw"
# Mono opens a serial port only where the modem-line ioctls are answered: the pty shim does that.
[ -f stubs/ptyshim/ptyshim.so ] && export LD_PRELOAD="$root/stubs/ptyshim/ptyshim.so"

passed=0; failed=0; status=0
for dll in $(find . -path '*/tests/*/bin/Debug/net48/*.Tests.dll' | sort); do
  out=$(xvfb-run -a mono "$runner" "$dll" -noshadow -parallel none 2>&1); rc=$?
  echo "$out"
  line=$(echo "$out" | grep -E 'Total: [0-9]+' | tail -1)
  if [ -z "$line" ]; then echo "no result from $dll"; status=1; continue; fi
  t=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
  f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
  s=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  passed=$((passed + t - f - s)); failed=$((failed + f))
  [ $rc -ne 0 ] && status=1
done
echo "$passed passed, $failed failed"
[ $failed -eq 0 ] || status=1
exit $status
