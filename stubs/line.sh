# Serial line stand-in, sourced by start.sh and tests/run.sh: a socat pty pair with the program's end
# linked at $1 (where Mono lists serial ports, e.g. /dev/ttyACM0) and the device's end at $2, and
# ptyserial.c preloaded so that Mono's SerialPort can open a pty. Sets line_pid.
stubs=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
mkdir -p "$stubs/bin"
gcc -shared -fPIC -O2 -o "$stubs/bin/ptyserial.so" "$stubs/ptyserial.c" -ldl
socat pty,raw,echo=0,link="$1" pty,raw,echo=0,link="$2" &
line_pid=$!
for _ in $(seq 50); do [ -e "$1" ] && [ -e "$2" ] && break; sleep 0.1; done
export LD_PRELOAD="$stubs/bin/ptyserial.so"
