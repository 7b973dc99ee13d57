# Sourced by start.sh and tests/run: builds the native stand-ins (stubs/native) and gives the
# program what it needs on this machine: a display (Xvfb when there is none) and the library path
# where Mono finds the stand-ins of the Windows DLLs.
root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
out=$root/out
mkdir -p "$out/native"
gcc -shared -fPIC -o "$out/native/libwinmm.so" "$root/stubs/native/winapi.c"
cp "$out/native/libwinmm.so" "$out/native/libKernel32.so"
export LD_LIBRARY_PATH="$out/native${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:97
  sleep 1
fi
