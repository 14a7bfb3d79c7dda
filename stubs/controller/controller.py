#!/usr/bin/env python3
"""Stand-in for the motor controller and its USB-to-serial converter (a device).

It makes a pseudo-terminal pair, links ``COMn`` in a folder to the slave side (a port named
"COM5" is opened by Mono as the path COM5 of the current folder), appends the converter's Plug
and Play name "<converter name> (COMn)" to pnp-devices.txt in that folder (read by the WMI
stand-in), and answers the controller commands from its own state. Both are removed on exit.

    python3 controller.py [--port COM5] [--dir .] [--axes 1|2] [--name NAME] [--board NAME]

Extension hooks (for the other parts; the 001-006 commands stay in class SampleController):

(a) Firmware-update / bootloader mode (part 008): with ``--board NAME`` the module
    ``bootloader.py`` beside this file is imported and ``bootloader.Bootloader(device, NAME)``
    is made. Every NUL-terminated text message from the host (NUL removed, CR/LF stripped) is
    handed to ``Bootloader.on_message(text)``; the command handling of 001-006 is off then.
    The board uses these members of ``device`` (class Device below):
      device.send(text)            write text + one NUL to the host
      device.drop_port()           the port vanishes: remove the COMn link and its
                                   pnp-devices.txt line (as a converter unplugged by a restart)
      device.restore_port()        the port is back: re-create the link and the line
      device.call_later(sec, fn)   call fn() once after sec seconds, on the device's loop
      device.log(text)             one line on stderr
    Nothing else runs concurrently: all calls happen on the single loop thread. Options that
    controller.py does not know (e.g. the board's own) are left in sys.argv for the module.

(b) More commands (part 007): a module ``part007.py`` beside this file, when present, is
    imported and its ``register(device)`` called at start. It adds commands with
      device.add_command(head, fn)
    where head is the three-letter command word (it is added to the heads the incoming stream
    is split on, and replaces the built-in handler of that word if there is one) and
    fn(device, command) gets one command's text (e.g. "PRG SET X F", terminators removed) and
    returns a list of reply texts (each sent followed by one NUL) or None for no reply.
    The axis state of the built-in handler is ``device.controller.axes`` (dict "X"/"Y" ->
    Axis) and ``device.controller.handle(command)`` runs a built-in command. Replies to be
    sent later (events) go through device.call_later and device.send.
"""
import argparse
import errno
import importlib
import os
import select
import signal
import sys
import time
import tty

HERE = os.path.dirname(os.path.abspath(__file__))
PNP_FILE = "pnp-devices.txt"


class SerialLink:
    """The converter: a pseudo-terminal pair whose slave is linked as COMn in a folder."""

    def __init__(self, folder, port, name):
        self.folder = os.path.abspath(folder)
        self.port = port
        self.pnp_line = "%s (%s)" % (name, port)
        self.master, self.slave = os.openpty()
        tty.setraw(self.master)
        tty.setraw(self.slave)
        # The slave stays open here too, so the master never sees EIO when the host closes it.
        self.slave_path = os.ttyname(self.slave)
        self.present = False

    def restore(self):
        link = os.path.join(self.folder, self.port)
        if os.path.lexists(link):
            os.remove(link)
        os.symlink(self.slave_path, link)
        lines = self._pnp_lines()
        if self.pnp_line not in lines:
            self._write_pnp(lines + [self.pnp_line])
        self.present = True

    def drop(self):
        link = os.path.join(self.folder, self.port)
        if os.path.lexists(link):
            os.remove(link)
        lines = self._pnp_lines()
        if self.pnp_line in lines:
            lines.remove(self.pnp_line)
            self._write_pnp(lines)
        self.present = False

    def _pnp_lines(self):
        path = os.path.join(self.folder, PNP_FILE)
        if not os.path.exists(path):
            return []
        with open(path, encoding="utf-8") as f:
            return [l for l in f.read().splitlines() if l]

    def _write_pnp(self, lines):
        path = os.path.join(self.folder, PNP_FILE)
        if not lines:
            if os.path.exists(path):
                os.remove(path)
            return
        with open(path, "w", encoding="utf-8") as f:
            f.write("\n".join(lines) + "\n")

    def read(self):
        try:
            return os.read(self.master, 4096)
        except OSError as e:
            if e.errno in (errno.EIO, errno.EAGAIN):
                return b""
            raise

    def write(self, data):
        os.write(self.master, data)


class Device:
    """The loop: reads the host's bytes, frames them, hands them to the command handlers or the
    bootloader, runs timers and the controller's motion, and writes replies (text + NUL)."""

    IDLE = 0.02  # a command at the end of the input is complete after this quiet time (s)
    HOLD = 1.0   # ... or after this one when it ends in the first letters of a command name (s)

    def __init__(self, link, controller, board=None):
        self.link = link
        self.controller = controller
        controller.device = self
        self.commands = {}
        self.timers = []
        self.buffer = ""
        self.last_input = 0.0
        self.running = True
        self.verbose = False  # --verbose: every command and reply on stderr
        self.watch_stdin = False  # --stdin: stop when standard input closes (for a test's child process)
        self.split_replies = False
        self.board = None
        if board:
            sys.path.insert(0, HERE)
            self.board = importlib.import_module("bootloader").Bootloader(self, board)

    # --- members for the hooks (see the module docstring) ---
    def send(self, text):
        self.trace("<- " + text)
        data = text.encode("utf-8") + b"\0"
        if self.split_replies:  # --split-replies: in two pieces, as a converter may deliver a reply
            self.link.write(data[:len(data) // 2])
            time.sleep(self.IDLE)
            data = data[len(data) // 2:]
        self.link.write(data)

    def drop_port(self):
        self.log("port dropped")
        self.link.drop()

    def restore_port(self):
        self.log("port restored")
        self.link.restore()

    def call_later(self, seconds, fn):
        self.timers.append((time.monotonic() + seconds, fn))

    def add_command(self, head, fn):
        self.commands[head] = fn

    def log(self, text):
        print("controller %s: %s" % (self.link.port, text), file=sys.stderr, flush=True)

    def trace(self, text):
        if self.verbose:
            self.log(text)

    # --- framing ---
    def heads(self):
        return set(self.controller.HEADS) | set(self.commands)

    def split(self, quiet):
        """Takes the complete commands from the buffer. A known head starts a new command unless
        a space stands before it (then it is an argument, e.g. "PRG SET X"). The last one is complete
        at a terminator or after quiet seconds without input: IDLE, or HOLD when it ends in the
        first letters of a name (the rest of "RD" or "RLP XR" is still on its way)."""
        heads = self.heads()
        starts = [i for i in range(len(self.buffer) - 2)
                  if self.buffer[i:i + 3] in heads and (i == 0 or self.buffer[i - 1] != " ")]
        cuts = [0] + [i for i in starts if i > 0]
        pieces = [self.buffer[a:b] for a, b in zip(cuts, cuts[1:])]
        tail = self.buffer[cuts[-1]:]
        if quiet >= (self.HOLD if self.partial(tail, heads) else self.IDLE) or tail.endswith(("\r", "\n", "\0")):
            pieces.append(tail)
            tail = ""
        self.buffer = tail
        return [p.strip("\r\n\0 ") for p in pieces if p.strip("\r\n\0 ")]

    @staticmethod
    def partial(tail, heads):
        """True when the tail ends in one or two first letters of a name that stand at its start or
        right after a name, an axis letter or a number ("RD", "RDRR", "RLP XR", "INC X 777RL"), or
        is a name and a space whose argument is to come ("SPG ")."""
        if tail.endswith(" ") and tail.rstrip(" ") in heads:
            return True
        for n in (1, 2):
            rest, end = tail[:-n], tail[-n:]
            if len(end) == n and any(h.startswith(end) for h in heads) and \
                    (rest == "" or rest in heads or rest[-1] in "XY0123456789+-,"):
                return True
        return False

    def dispatch(self, command):
        self.trace("-> " + command)
        fn = self.commands.get(command[:3])
        replies = fn(self, command) if fn else self.controller.handle(command)
        for reply in replies or []:
            self.send(reply)

    def feed(self, data):
        self.buffer += data.decode("utf-8", "replace")
        self.last_input = time.monotonic()
        if self.board:
            *messages, self.buffer = self.buffer.split("\0")
            for message in messages:
                self.trace("-> " + message)
                self.board.on_message(message.strip("\r\n"))
        else:
            for command in self.split(0):
                self.dispatch(command)

    def run(self):
        self.link.restore()
        self.log("ready: %s -> %s, %s" % (self.link.port, self.link.slave_path, self.link.pnp_line))
        while self.running:
            watched = [self.link.master] + ([sys.stdin] if self.watch_stdin else [])
            try:
                ready, _, _ = select.select(watched, [], [], 0.01)
            except InterruptedError:
                continue
            if sys.stdin in ready and not os.read(sys.stdin.fileno(), 1024):
                break
            if self.link.master in ready:
                data = self.link.read()
                if data:
                    self.feed(data)
            now = time.monotonic()
            if not self.board and self.buffer and now - self.last_input >= self.IDLE:
                for command in self.split(now - self.last_input):
                    self.dispatch(command)
            for due in [t for t in self.timers if t[0] <= now]:
                self.timers.remove(due)
                due[1]()
            if not self.board:
                for event in self.controller.tick(now) or []:
                    self.send(event)


class Axis:
    """One axis of the simulated stage: counters, speed, drive state and limit switches."""

    def __init__(self, name, speed, travel):
        self.name = name
        self.logical = 0.0   # RLP (SLP writes it)
        self.real = 0.0      # RRP (SAP writes it)
        self.set_speed = speed
        self.travel = travel  # the limit switches sit at +travel / -travel (real position)
        self.drive_type = None  # "37" ABS, "38" INC, "41" CNT, "44" HOM while driving
        self.drive_value = "0"
        self.direction = 0
        self.remaining = 0.0  # pulses left for ABS/INC/HOM; None for CNT
        self.free = False      # HOF: excitation off
        self.limit_plus = False
        self.limit_minus = False

    @property
    def driving(self):
        return self.drive_type is not None

    def start(self, drive_type, value, distance=None, direction=0):
        self.drive_type = drive_type
        self.drive_value = value
        if distance is None:
            self.remaining, self.direction = None, direction
        else:
            self.remaining, self.direction = abs(distance), (1 if distance > 0 else -1 if distance < 0 else 0)

    def stop(self):
        self.drive_type = None
        self.direction = 0
        self.remaining = 0.0

    def inputs(self):
        """Input bits, active low: 0x0100 LMT-, 0x0080 LMT+ (0 = switch pressed)."""
        bits = 0xFFFF
        if self.limit_minus:
            bits &= ~0x0100
        if self.limit_plus:
            bits &= ~0x0080
        return bits

    def advance(self, dt):
        """Moves for dt seconds; returns an event code ("022"/"023") when a limit switch trips."""
        if not self.driving:
            return None
        step = self.set_speed * dt
        if self.remaining is not None:
            step = min(step, self.remaining)
            self.remaining -= step
        self.logical += step * self.direction
        self.real += step * self.direction
        if self.direction > 0:
            self.limit_minus = False
        elif self.direction < 0:
            self.limit_plus = False
        if self.direction > 0 and self.real >= self.travel:
            self.logical -= self.real - self.travel
            self.real = self.travel
            self.limit_plus = True
            self.stop()
            return "022"
        if self.direction < 0 and self.real <= -self.travel:
            self.logical += -self.travel - self.real
            self.real = -self.travel
            self.limit_minus = True
            self.stop()
            return "023"
        if self.remaining is not None and self.remaining <= 0:
            if self.drive_type == "44":  # home found: both counters are zero there
                self.logical = self.real = 0.0
            self.logical, self.real = round(self.logical), round(self.real)
            self.stop()
        return None


class SampleController:
    """The commands of parts 001-006 (one axis or two), answered from the axis state.

    Reply layouts follow the parsers of those parts (zero-based indexes):
      RVR X-axis model  "RVR 01 1 1.0.00.00 NAME"   (id [4..5], axes [7], version [9..17], name [19..])
          two axes      "RVR 01 2 1.0.00.000 NAME"  (version [9..18], name [20..])
      RLP RRP SPG       "RLP X 1200" / "RLP X 1200,Y -300"
      RSD RDT           one reply per axis: "RSD X 1000", "RDT X 37 5000" ("RDT X 00 0" when idle)
      RDR               "RDR X d + - h P M f,Y ..." seven flags a axis: driving, moving +, moving -,
                        homing, LMT+, LMT-, motor free (X flag [6], Y letter [20], Y flag [22])
      RIN               "RIN cccc oooo XXXX YYYY": control inputs, outputs, then each axis's inputs
                        at [14..17] / [19..22], active low (0x0100 LMT-, 0x0080 LMT+)
      command results   one reply per axis named: "ABS X 00"; RST gives one "RST X 00" / "RST X,Y 00"
      events            "EEV X 022" (code at [7..8]): 22/23 when a limit switch stops the axis
    Result codes: 00 OK, 04 motor rotating, 06 parameter error, 03 refused (moving into a pressed
    limit), 0F excitation off (after HOF), 09 undefined command.
    """

    HEADS = ("RSP", "PRG", "STA", "PSP", "EDP", "PRS", "PSE", "ABS", "INC", "ABA", "ICA", "CNT", "SST",
             "IST", "HOM", "SPD", "OUT", "OTP", "POS", "SSP", "PST", "RST", "HOF", "HON", "SAP", "SLP",
             "SRP", "SPG", "RSD", "RLP", "RRP", "ROT", "RIN", "RDR", "RDT", "RPE", "RVR", "EEV")
    PULSE_MAX = 2147483646

    def __init__(self, axes=1, unit_id="01", unit_name=None, version=None, speed=10000, travel=100000):
        letters = "XY"[:axes]
        self.axes = {a: Axis(a, speed, travel) for a in letters}
        self.unit_id = unit_id
        self.unit_name = unit_name or ("MD5130D" if axes == 1 else "MD5230D")
        self.version = version or ("1.0.00.00" if axes == 1 else "1.0.00.000")
        self.control_inputs = 0xFFFF
        self.outputs = 0x0000
        self.last_tick = time.monotonic()
        self.device = None

    # --- parsing ---
    def targets(self, rest):
        """"X 100,Y -5" -> [("X", "100"), ("Y", "-5")]; "" -> every axis with no value."""
        if not rest:
            return [(a, "") for a in self.axes]
        result = []
        for part in rest.split(","):
            words = part.split()
            if words:
                result.append((words[0], words[1] if len(words) > 1 else ""))
        return result

    @staticmethod
    def number(text):
        try:
            return int(text)
        except ValueError:
            return None

    # --- commands ---
    def handle(self, command):
        head, rest = command[:3], command[3:].strip()
        if head == "RVR":
            return ["RVR %s %d %s %s" % (self.unit_id, len(self.axes), self.version, self.unit_name)]
        if head in ("RLP", "RRP", "SPG"):
            values = []
            for a, _ in self.targets(rest):
                axis = self.axes.get(a)
                if axis is None:
                    return ["%s 06" % head]
                value = axis.logical if head == "RLP" else axis.real if head == "RRP" else \
                    (axis.set_speed if axis.driving else 0)
                values.append("%s %d" % (a, round(value)))
            return ["%s %s" % (head, ",".join(values))]
        if head == "RDR":
            fields = []
            for a, axis in self.axes.items():
                flags = (axis.driving, axis.direction > 0, axis.direction < 0, axis.drive_type == "44",
                         axis.limit_plus, axis.limit_minus, axis.free)
                fields.append("%s %s" % (a, " ".join("1" if f else "0" for f in flags)))
            return ["RDR " + ",".join(fields)]
        if head == "RIN":
            return ["RIN %04X %04X %s" % (self.control_inputs, self.outputs,
                                           " ".join("%04X" % axis.inputs() for axis in self.axes.values()))]
        if head == "RST":
            for axis in self.axes.values():
                axis.stop()
                axis.free = False
            return ["RST %s 00" % ",".join(self.axes)]
        per_axis = {"RSD": self.rsd, "RDT": self.rdt, "ABS": self.move, "INC": self.move, "CNT": self.cnt,
                    "HOM": self.hom, "SST": self.sst, "SPD": self.spd, "HOF": self.hof, "HON": self.hon,
                    "SLP": self.set_position, "SAP": self.set_position}
        fn = per_axis.get(head)
        if fn is None:
            return ["%s 09" % head]
        replies = []
        for a, value in self.targets(rest):
            axis = self.axes.get(a)
            if axis is None:
                replies.append("%s %s 06" % (head, a))
            else:
                replies.append("%s %s %s" % (head, a, fn(head, axis, value)))
        return replies

    def rsd(self, head, axis, value):
        return str(axis.set_speed)

    def rdt(self, head, axis, value):
        return "%s %s" % (axis.drive_type, axis.drive_value) if axis.driving else "00 0"

    def refusal(self, axis):
        if axis.driving:
            return "04"
        if axis.free:
            return "0F"
        return None

    def move(self, head, axis, value):
        code = self.refusal(axis)
        if code:
            return code
        n = self.number(value)
        if n is None or abs(n) > self.PULSE_MAX:
            return "06"
        distance = n - axis.logical if head == "ABS" else n
        if (distance > 0 and axis.limit_plus) or (distance < 0 and axis.limit_minus):
            return "03"
        axis.start("37" if head == "ABS" else "38", str(n), distance)
        return "00"

    def cnt(self, head, axis, value):
        code = self.refusal(axis)
        if code:
            return code
        if value not in ("+", "-"):
            return "06"
        direction = 1 if value == "+" else -1
        if (direction > 0 and axis.limit_plus) or (direction < 0 and axis.limit_minus):
            return "03"
        axis.start("41", value, None, direction)
        return "00"

    def hom(self, head, axis, value):
        code = self.refusal(axis)
        if code:
            return code
        axis.start("44", "0", -axis.real)
        return "00"

    def sst(self, head, axis, value):
        axis.stop()
        axis.logical, axis.real = round(axis.logical), round(axis.real)
        return "00"

    def spd(self, head, axis, value):
        n = self.number(value)
        if n is None or not 1 <= n <= 500000:
            return "06"
        axis.set_speed = n
        return "00"

    def hof(self, head, axis, value):
        if axis.driving:
            return "04"
        axis.free = True
        return "00"

    def hon(self, head, axis, value):
        axis.free = False
        return "00"

    def set_position(self, head, axis, value):
        if axis.driving:
            return "04"
        n = self.number(value)
        if n is None or abs(n) > self.PULSE_MAX:
            return "06"
        if head == "SLP":
            axis.logical = n
        else:
            axis.real = n
        return "00"

    def tick(self, now):
        """Advances the motion; returns the unsolicited event messages to send."""
        dt, self.last_tick = now - self.last_tick, now
        events = []
        for a, axis in self.axes.items():
            code = axis.advance(dt)
            if code:
                events.append("EEV %s %s" % (a, code))
        return events


def main():
    parser = argparse.ArgumentParser(description="Simulated motor controller on a pseudo-terminal COM port.")
    parser.add_argument("--port", default="COM5", help="port name linked in the folder (default COM5)")
    parser.add_argument("--dir", default=".", help="folder of the COMn link and pnp-devices.txt (default .)")
    parser.add_argument("--axes", type=int, choices=(1, 2), default=1)
    parser.add_argument("--name", required=True, help="the converter's Plug and Play name (the program's ComName)")
    parser.add_argument("--id", default="01", help="unit id (two characters)")
    parser.add_argument("--unit-name", default=None, help="unit name in RVR")
    parser.add_argument("--version", default=None, help="firmware version in RVR")
    parser.add_argument("--speed", type=int, default=10000, help="initial set speed (pulses/s)")
    parser.add_argument("--travel", type=int, default=100000, help="limit switches at +/- this position")
    parser.add_argument("--board", default=None, help="firmware-update mode: bootloader.py's board NAME")
    parser.add_argument("--verbose", action="store_true", help="log every command and reply on stderr")
    parser.add_argument("--stdin", action="store_true", help="stop when standard input closes")
    parser.add_argument("--split-replies", action="store_true", help="write each reply in two pieces, 20 ms apart")
    args, _ = parser.parse_known_args()  # options of bootloader.py / part007.py pass through

    link = SerialLink(args.dir, args.port, args.name)
    controller = SampleController(args.axes, args.id, args.unit_name, args.version, args.speed, args.travel)
    device = Device(link, controller, args.board)
    device.verbose = args.verbose
    device.watch_stdin = args.stdin
    device.split_replies = args.split_replies
    if not args.board and os.path.exists(os.path.join(HERE, "part007.py")):
        sys.path.insert(0, HERE)
        importlib.import_module("part007").register(device)

    def finish(signum, frame):
        device.running = False
    signal.signal(signal.SIGTERM, finish)
    signal.signal(signal.SIGINT, finish)
    try:
        device.run()
    finally:
        link.drop()


if __name__ == "__main__":
    main()
