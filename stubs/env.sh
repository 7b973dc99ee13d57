# Sourced by start.sh and tests/run: builds the native stand-ins (stubs/native) and starts the
# instrument stand-in (stubs/Instruments), and gives the program what it needs on this machine: a
# display (Xvfb with a window manager when there is none), the library path where Mono finds the
# stand-ins of the Windows DLLs, and the serial-driver stand-in preloaded so ptys open as serial
# ports.
root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
out=$root/out
mkdir -p "$out/native"
gcc -shared -fPIC -o "$out/native/libwinmm.so" "$root/stubs/native/winapi.c"
cp "$out/native/libwinmm.so" "$out/native/libKernel32.so"
gcc -shared -fPIC -o "$out/native/libserial.so" "$root/stubs/native/serial.c" -ldl
export LD_LIBRARY_PATH="$out/native${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:97
  sleep 1
  # A window manager, so that the main window opens maximized as its designer sets.
  openbox >/dev/null 2>&1 &
fi
dotnet build "$root/stubs/Instruments/Instruments.vbproj" -o "$out/instruments" -v q -nologo
pkill -f instruments/Instruments.exe || true
rm -f "$out/instruments.log"
mono "$out/instruments/Instruments.exe" ${INSTRUMENTS:-} >"$out/instruments.log" 2>&1 &
trap "kill $! 2>/dev/null" EXIT
for i in $(seq 100); do grep -q ready "$out/instruments.log" 2>/dev/null && break; sleep 0.2; done
export LD_PRELOAD="$out/native/libserial.so"
