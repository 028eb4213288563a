#!/usr/bin/python3
"""Stand-in for the cellular (GSM) modem of the Email/SMS Notifications window (Cell1): a plain stand-in.

A pseudo-terminal linked at a serial port name that Mono's SerialPort.GetPortNames lists (/dev/ttyS*,
/dev/ttyUSB*, /dev/ttyACM*), answering AT commands in text mode as a modem with echo on does: OK to AT,
AT+CMGF, AT^CURC ...; AT+CMGR=i reads stored text i; AT+CMGW="number" takes a text after "> " up to Ctrl-Z
and stores it; AT+CMSS=i sends stored text i; AT+CMGD=i[,4] deletes. Written and sent texts are printed.
An incoming text ("NUMBER TEXT", e.g. "+15551234567 S1") written to the inbox FIFO is stored for AT+CMGR.
Debian's python3, standard library only.

Mono 6.8 can't open a pseudo-terminal as a serial port (SerialPort.Open asks for the modem control lines with
TIOCMGET, which a pseudo-terminal doesn't have: "Inappropriate ioctl for device"). A command given after "--"
is started with those requests (TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC) answered as done (a seccomp filter).

    python3 stubs/modem/modem.py [--link /dev/ttyUSB0 | --bind /dev/ttyS0] [--inbox FIFO] [-- PROGRAM ARGS...]

--bind mounts the pseudo-terminal over an existing device node instead of a link (in a private mount namespace).
"""
import argparse, ctypes, os, pty, select, struct, subprocess, sys, time, tty

p = argparse.ArgumentParser()
p.add_argument("--link", default="/dev/ttyUSB0")
p.add_argument("--bind")
p.add_argument("--inbox", default=os.path.join(os.environ.get("TMPDIR", "/tmp"), "modem-inbox"))
p.add_argument("command", nargs=argparse.REMAINDER)
a = p.parse_args()

master, slave = pty.openpty()
tty.setraw(slave)
port = a.bind or a.link
if a.bind:
    subprocess.run(["mount", "--bind", os.ttyname(slave), a.bind], check=True)
else:
    if os.path.islink(a.link):
        os.unlink(a.link)
    os.symlink(os.ttyname(slave), a.link)
if not os.path.exists(a.inbox):
    os.mkfifo(a.inbox)
inbox = os.open(a.inbox, os.O_RDWR | os.O_NONBLOCK)
print(f"modem: {port} -> {os.ttyname(slave)}; incoming texts: echo 'NUMBER TEXT' > {a.inbox}", flush=True)


def allow_modem_lines():
    """seccomp: ioctl TIOCMGET..TIOCMSET return 0 without running (x86_64: ioctl 16; aarch64: ioctl 29)."""
    f = [(0x20, 0, 0, 4), (0x15, 0, 2, 0xC000003E), (0x20, 0, 0, 0), (0x15, 3, 7, 16),
         (0x15, 0, 6, 0xC00000B7), (0x20, 0, 0, 0), (0x15, 0, 4, 29), (0x20, 0, 0, 24),
         (0x35, 0, 2, 0x5415), (0x25, 1, 0, 0x5418), (0x06, 0, 0, 0x00050000), (0x06, 0, 0, 0x7FFF0000)]
    buf = ctypes.create_string_buffer(b"".join(struct.pack("HBBI", *i) for i in f))
    prog = struct.pack("HxxxxxxP", len(f), ctypes.addressof(buf))
    libc = ctypes.CDLL(None)
    libc.prctl(38, 1, 0, 0, 0)
    libc.prctl(22, 2, ctypes.c_char_p(prog))


child = subprocess.Popen(a.command[1:] if a.command[:1] == ["--"] else a.command, preexec_fn=allow_modem_lines) \
    if [c for c in a.command if c != "--"] else None

store = {}   # index -> [status, number, text]
ref = 0


def free():
    i = 0
    while i in store:
        i += 1
    return i


def send(s):
    os.write(master, s.encode("latin-1"))


def answer(line):
    global ref
    cmd = line.upper()
    if cmd.startswith("AT+CMGW"):
        send("\r\n> ")
        return line[8:].strip('"') if "=" in line else ""
    if cmd.startswith("AT+CMGR="):
        m = store.get(int(cmd[8:] or 0))
        if m:
            send(f'\r\n+CMGR: "{m[0]}","{m[1]}",,"{time.strftime("%y/%m/%d,%H:%M:%S+00")}"\r\n{m[2]}\r\n\r\nOK\r\n')
            if m[0] == "REC UNREAD":
                m[0] = "REC READ"
        else:
            send("\r\nOK\r\n")
    elif cmd.startswith("AT+CMSS="):
        i = int(cmd[8:].split(",")[0] or 0)
        if i in store:
            ref += 1
            store[i][0] = "STO SENT"
            print(f"modem: SENT text {i} to {store[i][1]}: {store[i][2]!r}", flush=True)
            send(f"\r\n+CMSS: {ref}\r\n\r\nOK\r\n")
        else:
            send("\r\n+CMS ERROR: 321\r\n")
    elif cmd.startswith("AT+CMGD="):
        parts = cmd[8:].split(",")
        if len(parts) > 1 and parts[1].strip() == "4":
            store.clear()
        else:
            store.pop(int(parts[0] or 0), None)
        send("\r\nOK\r\n")
    else:
        send("\r\nOK\r\n")
    return None


buf, body, number = b"", None, None
try:
    while child is None or child.poll() is None:
        r, _, _ = select.select([master, inbox], [], [], 0.5)
        if inbox in r:
            for l in os.read(inbox, 4096).decode("utf-8", "replace").splitlines():
                if l.strip():
                    n, _, t = l.strip().partition(" ")
                    i = free()
                    store[i] = ["REC UNREAD", n, t]
                    print(f"modem: incoming text {i} from {n}: {t!r}", flush=True)
        if master not in r:
            continue
        data = os.read(master, 4096)
        for c in data:
            ch = bytes([c])
            if body is not None:
                if ch == b"\x1a":
                    i = free()
                    store[i] = ["STO UNSENT", number, body.decode("latin-1").strip()]
                    print(f"modem: written text {i} to {number}: {store[i][2]!r}", flush=True)
                    time.sleep(0.2)
                    send(f"\r\n+CMGW: {i}\r\n\r\nOK\r\n")
                    body = None
                elif ch == b"\x1b":
                    body = None
                    send("\r\nOK\r\n")
                else:
                    body += ch
                    os.write(master, ch)
            elif ch == b"\r":
                line = buf.decode("latin-1").strip()
                buf = b""
                if line:
                    send(line + "\r")   # echo
                    time.sleep(0.2)     # the answer follows the echo, as from a modem
                    number = answer(line)
                    if number is not None:
                        body = b""
            elif ch != b"\n":
                buf += ch
finally:
    if a.bind:
        subprocess.run(["umount", a.bind])
    elif os.path.islink(a.link):
        os.unlink(a.link)
