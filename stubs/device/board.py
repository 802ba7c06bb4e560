#!/usr/bin/env python3
"""Stand-in for the training board (a device these machines lack).

Opens a pseudo-terminal, links it as /dev/ttyUSB0 (--link), logs every command it receives and
answers the "(CMD)" commands from the state it keeps. Replies go out at the pace of the baud rate
that the program set on the line. Lines typed on its console change what the board reads:
  A0=1       the level of an input pin (A0..A7, B0..B7, C0..C7)
  a=2.5      a fixed voltage on an analog channel (a b c d e i = A0 A1 A2 A3 A5 B2)
  a=wave     back to the channel's waveform
"""
import argparse
import math
import os
import pty
import select
import sys
import termios
import threading
import time
import tty

CHANNELS = "abcdei"                       # analog channels, in the order of the pins below
ANALOG_PINS = ["A0", "A1", "A2", "A3", "A5", "B2"]
SPEEDS = {getattr(termios, "B%d" % b): b for b in (
    1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200, 230400, 460800, 921600)}


def checksum(payload):
    """The "XXSS" suffix: last two decimal digits of the XOR, then of the sum, of the codes."""
    x = s = 0
    for ch in payload:
        x ^= ord(ch)
        s += ord(ch)
    return ("%02d" % x)[-2:] + ("%02d" % s)[-2:]


def wave(channel, t):
    """Each channel's own slow waveform, in volts (0..5)."""
    k = CHANNELS.index(channel)
    if k == 2:
        return 5.0 * ((t / 4.0) % 1.0)                                   # ramp, 4 s
    if k == 3:
        return 4.0 if (t % 2.0) < 1.0 else 1.0                           # square, 2 s
    if k == 4:
        return 5.0 * abs(((t / 3.0) % 1.0) * 2 - 1)                      # triangle, 3 s
    return 2.5 + 2.0 * math.sin(2 * math.pi * t / (2.0 + k) + k)        # sines, 2 s, 3 s, 7 s


class Board:
    def __init__(self, opts):
        self.opts = opts
        self.lock = threading.Lock()
        self.direction = {p: ["i"] * 8 for p in "ABC"}     # i o a x per bit
        self.output = {p: [0] * 8 for p in "ABC"}
        self.told = {p: [None] * 8 for p in "ABC"}         # input levels set from the console
        self.pullup = [0] * 8
        self.pullup_on = False
        self.level = {}                                     # fixed analog voltages
        self.channels = ""
        self.ports_in_stream = False
        self.period = 0.1
        self.streaming = False
        self.vref = False
        self.pwm = {"freq": 0, "on1": False, "on2": False, "duty1": 0, "duty2": 0}
        self.replies = 0
        self.answered = 0
        self.silent = 0                                     # commands still to leave unanswered
        self.out = []                                       # replies waiting for the line
        for item in opts.input or []:
            self.console(item)

    # ---- what the board reads
    def pin(self, port, bit):
        d = self.direction[port][bit]
        if d == "o":
            return self.output[port][bit]
        if self.told[port][bit] is not None:
            return self.told[port][bit]
        if port == "B" and self.pullup_on and self.pullup[bit]:
            return 1
        return 0

    def port_byte(self, port):
        return sum(self.pin(port, b) << b for b in range(8))

    def reading(self, channel):
        volts = self.level.get(channel)
        if volts is None:
            volts = wave(channel, time.monotonic())
        full = 4095 if self.opts.bits == 12 else 1023
        ref = 4.096 if self.vref else 5.0
        return max(0, min(full, int(round(volts / ref * full))))

    def port_records(self):
        return ["%s%04X" % (p, self.port_byte(p)) for p in "ABC"]

    def analog_records(self):
        return ["%s%04X" % (c, self.reading(c)) for c in self.channels]

    # ---- commands
    def command(self, body):
        """The reply to one command body (without brackets), or None."""
        c = body
        if c == "0000":
            return None if self.opts.wireless else "#"
        if c == "ZMDr":
            return "<ZMDr:%s>" % self.opts.model
        if c == "ZIDr":
            return "<ZIDr:0000%s>" % ("2A4" if self.opts.bits == 12 else "124")
        if c == "ZFWr":
            return "<ZFWr:%s%s>" % (self.opts.hardware, self.opts.firmware)
        if c in ("PPAr", "PPBr", "PPCr"):
            port = c[2]
            return "<%s:%s>" % (c, "".join(str(self.pin(port, b)) for b in range(8)))
        if len(c) == 4 and c[0] == "A" and c[3] == "r" and c[1:3] in ("A0", "A1", "A2", "A3", "A5", "B2"):
            channel = CHANNELS[ANALOG_PINS.index(c[1:3])]
            return "<%s:00%04d>" % (c, self.reading(channel))
        if c == "PCMr":
            return "<PCMr:%s>" % "|".join(self.port_records())
        if c == "ACMr":
            return "<ACMr:%s>" % "|".join(self.analog_records())
        if len(c) == 4 and c[0] == "R" and c[1] in "ABC" and c[2].isdigit() and c[3] in "io10a":
            port, bit, op = c[1], int(c[2]), c[3]
            if op in "10":
                self.output[port][bit] = int(op)
            else:
                self.direction[port][bit] = op
        elif c[:3] in ("PPA", "PPB", "PPC") and c[3:5] == "w:":
            port = c[2]
            for bit, op in enumerate(c[5:13]):
                if op in "ioa":
                    self.direction[port][bit] = op
                elif op in "01":
                    self.direction[port][bit] = "o"
                    self.output[port][bit] = int(op)
        elif c == "PUBe":
            self.pullup_on = True
        elif c == "PUBd":
            self.pullup_on = False
        elif c.startswith("PUBw:"):
            self.pullup = [int(b == "1") for b in c[5:13].ljust(8, "0")]
        elif c.startswith("ACMe:"):
            self.channels = "".join(ch for ch in c[5:] if ch in CHANNELS)
        elif c == "ACMd":
            self.channels = ""
        elif c in ("PCMe", "PCMd"):
            self.ports_in_stream = c == "PCMe"
        elif c.startswith("TT0t:"):
            self.period = int(c[5:8]) / (1000.0 if c[8:9] == "m" else 1000000.0)
        elif c == "TT0r":
            self.streaming = True
        elif c == "TT0d":
            self.streaming = False
        elif c in ("AVPe", "AVPd"):
            self.vref = c == "AVPe"
        elif c.startswith("PM1f:"):
            self.pwm["freq"] = int(c[5:8])
        elif c in ("PM1e", "PM1d", "PM2e", "PM2d"):
            self.pwm["on" + c[2]] = c[3] == "e"
        elif c[:5] in ("PM1r:", "PM2r:"):
            self.pwm["duty" + c[2]] = int(c[5:9])
        elif not c.startswith("ZDMw:"):
            return None
        if c[:2] == "PM":
            log("pwm", self.pwm)
        return "#"

    def console(self, line):
        name, _, value = line.strip().partition("=")
        with self.lock:
            if name in CHANNELS and name:
                self.level[name] = None if value == "wave" else float(value)
            elif len(name) == 2 and name[0] in "ABC" and name[1] in "01234567":
                self.told[name[0]][int(name[1])] = int(value)
        log("set", line.strip())

    def stream_frame(self):
        records = (self.port_records() if self.ports_in_stream else []) + self.analog_records()
        return "<TT0r:%s>" % "|".join(records)

    # ---- the line
    def send(self, text):
        """Queue a reply; in wireless mode frames carry "+XXYY" and some may be spoiled."""
        if self.opts.wireless and text.startswith("<"):
            payload = text[1:-1]
            sums = checksum(payload)
            self.replies += 1
            if self.opts.spoil and self.replies % self.opts.spoil == 0:
                sums = "%04d" % ((int(sums) + 1) % 10000)
                log("spoiled", text)
            text = "<%s+%s>" % (payload, sums)
        self.out.append(bytearray(text.encode("ascii")))

    def handle(self, frame):
        """One "(...)" frame from the program."""
        log("rx", frame)
        body = frame[1:-1]
        if self.opts.wireless:
            payload, plus, sums = body.rpartition("+")
            if not plus or checksum(payload) != sums:
                log("bad checksum", frame)
                return
            body = payload
            self.answered += 1
            if self.opts.drop and self.answered % self.opts.drop == 0:
                self.silent = 10
            if self.silent:
                self.silent -= 1
                log("dropped", frame)
                return
        with self.lock:
            reply = self.command(body)
        if reply:
            self.send(reply)


def log(*parts):
    print(time.strftime("%H:%M:%S"), *parts, flush=True)


def main():
    ap = argparse.ArgumentParser(description=__doc__, formatter_class=argparse.RawDescriptionHelpFormatter)
    ap.add_argument("--link", default="/dev/ttyUSB0", help="path linked to the pty")
    ap.add_argument("--model", default="iCP12v0", help="model text of the ZMDr reply")
    ap.add_argument("--bits", type=int, default=10, choices=(10, 12), help="ADC resolution")
    ap.add_argument("--hardware", default="0100", help="hardware version in the ZFWr reply")
    ap.add_argument("--firmware", default="0130", help="firmware version in the ZFWr reply")
    ap.add_argument("--wireless", action="store_true", help="wireless mode: checksums, no probe reply")
    ap.add_argument("--drop", type=int, default=0, help="wireless: after every N commands leave the next 10 unanswered")
    ap.add_argument("--spoil", type=int, default=0, help="wireless: spoil the checksum of every Nth reply")
    ap.add_argument("--input", action="append", help="a console line to apply at start, e.g. A0=1")
    opts = ap.parse_args()

    board = Board(opts)
    master, slave = pty.openpty()
    tty.setraw(slave)
    if os.path.islink(opts.link):
        os.unlink(opts.link)
    os.symlink(os.ttyname(slave), opts.link)
    log("board on", opts.link, "->", os.ttyname(slave), "(wireless)" if opts.wireless else "(USB)")

    if sys.stdin.isatty():
        threading.Thread(target=lambda: [board.console(l) for l in sys.stdin if l.strip()], daemon=True).start()

    received = ""
    next_frame = time.monotonic()
    credit, last, idle_until = 0.0, time.monotonic(), 0.0
    try:
        while True:
            r, _, _ = select.select([master], [], [], 0.001)
            if r:
                try:
                    received += os.read(master, 4096).decode("ascii", "replace")
                except OSError:
                    received = ""
                while "(" in received and ")" in received[received.index("("):]:
                    start = received.index("(")
                    end = received.index(")", start)
                    board.handle(received[start:end + 1])
                    received = received[end + 1:]
            now = time.monotonic()
            if board.streaming and now >= next_frame:
                with board.lock:
                    board.send(board.stream_frame())
                next_frame = max(next_frame + board.period, now - board.period)
            # bytes go out as fast as the line's baud rate lets them, and the board takes five
            # characters' time to turn from one reply to the next
            baud = SPEEDS.get(termios.tcgetattr(slave)[5], 9600)
            credit = min(credit + (now - last) * baud / 10.0, max(1.0, baud / 10.0 * 0.002))
            last = now
            if board.out and credit >= 1 and now >= idle_until:
                reply = board.out[0]
                n = min(int(credit), len(reply))
                os.write(master, bytes(reply[:n]))
                del reply[:n]
                credit -= n
                if not reply:
                    board.out.pop(0)
                    idle_until = now + 50.0 / baud
    except KeyboardInterrupt:
        pass
    finally:
        if os.path.islink(opts.link):
            os.unlink(opts.link)


if __name__ == "__main__":
    main()
