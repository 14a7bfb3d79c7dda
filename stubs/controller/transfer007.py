"""Stand-in for the controller's program and configuration memory and its program runner (part 007).

Registered by part007.py through ``transfer007.register(device)`` (controller.py hook (b)). It keeps,
per axis, the program and the configuration the host downloads, returns them on upload, checks the
COMP sum of a download the way the host computes it (sum of the UTF-8 bytes of every line after
"PRG SET a", the "SET F :name" line included, as hex) and runs the stored program.

Transfer handshake (the host's transfer thread waits for one reply before it sends the next line):
  download  PRG SET X [F] -> "PRG SET X 00"      start of the axis's program (08 while a program runs)
            SET F :name   -> "SET F 00"           program name (units from sub-version 20)
            SET X <label> <jump> <row> <CMD> ...  -> "SET X 00" line accepted, "SET X 06" refused
                                                   (unknown command, row out of order, memory full)
            PRG SET X COMP <hex> -> "PRG SET X COMP 00" stored, "... 01" sum differs (nothing stored)
            PAR SET X / SET X MODi v ... / PAR SET X COMP: the same for the configuration
  upload    PRG GET X [F] / PAR GET X: the first line ("SET F :name", "SET X ..."), then one more line
            for every "PRG ACK X" / "PAR ACK X"; after the last one "PRG GET X COMP <hex>" /
            "PAR GET X COMP". An ACK with no upload running gets "PRG ACK X 0D".
Program run: PRG STA a p (run from label p), PRG STT a p (the same in test mode), PSE a Ln (step:
line n alone, then paused; from a stopped or paused program), PSP a (pause after the running line),
PRS a (resume), EDP a (end), SST a (stop, ends the program), TSM ON|OF (test mode: excitation off), RPE a ->
"RPE a s nnn" (s 0 stopped, 1 running, 2 paused; nnn the running line, or when paused the next one). The end of a program is
reported as the event "EEV a 01E".
Options: --garble-line N (the Nth program line received is changed as by line noise, so its COMP sum differs).
"""
import argparse

PROGRAM_COMMANDS = {"ABS", "INC", "ABA", "ABB", "ICB", "ICA", "CNT", "SST", "IST", "HOM", "HMB", "OUT",
                    "OTP", "IJP", "PJP", "JMP", "JSR", "RET", "REP", "RED", "END", "NOP", "TIM", "SPD",
                    "POS", "SSP", "CEN", "RNY", "WTP", "LNI", "CWI", "CCW", "PST", "WTY", "WTE", "PAS", "BLK"}
CONFIG_KEYS = ("MOD", "PRM", "HOM", "DS", "SP")


def factory_configuration(axis):
    """The configuration a new (or CPG 0/2 cleared) controller holds: MOD, PRM, HOM, DS (mode 1, constant speed) and SP lines."""
    prm = {"0": 1, "1": 1, "2": 1, "4": 100000, "5": -100000, "6": 10, "7": 1, "8": 1, "9": 1, "A": 1, "B": 1, "C": 100}
    lines = ["SET %s MOD%X 0" % (axis, i) for i in range(13)]
    lines += ["SET %s DS%d%d %d" % (axis, n, i, {0: 1, 1: 100, 2: 1000 * n, 3: 100, 4: 100}.get(i, 0))
              for n in range(1, 6) for i in range(8)]
    lines += ["SET %s PRM%X %d" % (axis, i, prm.get("%X" % i, 0)) for i in range(13)]
    lines += ["SET %s HOM%X 0" % (axis, i) for i in range(12)]
    lines += ["SET %s SP%d%d %d" % (axis, n, i, (500, 100, 0)[i]) for n in range(1, 5) for i in range(3)]
    return lines


def byte_sum(lines):
    return sum(sum(line.encode("utf-8")) for line in lines)


class Runner:
    """A program running on one axis."""

    def __init__(self, lines, start, step):
        self.lines = lines
        self.line = start       # the next line to run
        self.current = start    # the line running (the last one started)
        self.step = step
        self.paused = False
        self.pause_after = False
        self.wait_until = 0.0
        self.repeat = []


class Transfer:
    def __init__(self, device, program_lines=1000, garble_line=0):
        self.device = device
        self.axes = device.controller.axes
        self.programs = {a: {"name": "", "lines": []} for a in self.axes}
        self.configs = {a: factory_configuration(a) for a in self.axes}
        self.receiving = None   # ("PRG"|"PAR", axis, lines, name)
        self.sending = None     # ("PRG"|"PAR", axis, lines to send)
        self.program_lines = program_lines
        self.garble_line = garble_line
        self.received_count = 0
        self.runners = {}
        self.test_mode = False

    # --- transfers ---
    def prg(self, device, command):
        words = command.split()
        if len(words) < 3:
            return ["PRG 06"]
        sub, axis = words[1], words[2]
        if sub in ("STA", "STT"):
            return self.start(words)
        if axis not in self.axes:
            return ["PRG %s %s 06" % (sub, axis)]
        if sub == "SET":
            if len(words) >= 4 and words[3] == "COMP":
                return [self.finish_download("PRG", axis, words[4] if len(words) > 4 else "")]
            if axis in self.runners:
                return ["PRG SET %s 08" % axis]
            self.receiving = ("PRG", axis, [], "")
            return ["PRG SET %s 00" % axis]
        if sub == "GET":
            program = self.programs[axis]
            lines = ([("SET F :" + program["name"])] if len(words) > 3 and words[3] == "F" and program["name"] else [])
            self.sending = ("PRG", axis, lines + list(program["lines"]))
            return [self.next_upload_line()]
        if sub == "ACK":
            return [self.ack("PRG", axis)]
        return ["PRG %s %s 09" % (sub, axis)]

    def par(self, device, command):
        words = command.split()
        if len(words) < 3 or words[2] not in self.axes:
            return ["PAR 06"]
        sub, axis = words[1], words[2]
        if sub == "SET":
            if len(words) >= 4 and words[3] == "COMP":
                return [self.finish_download("PAR", axis, None)]
            self.receiving = ("PAR", axis, [], "")
            return ["PAR SET %s 00" % axis]
        if sub == "GET":
            self.sending = ("PAR", axis, list(self.configs[axis]))
            return [self.next_upload_line()]
        if sub == "ACK":
            return [self.ack("PAR", axis)]
        return ["PAR %s %s 09" % (sub, axis)]

    def set_line(self, device, command):
        """One line of a download: "SET F :name", "SET X P01 000 000 ABS 1000 S1 T0 E0", "SET X MOD0 1"."""
        if self.receiving is None:
            return ["SET 03"]
        kind, axis, lines, name = self.receiving
        if command.startswith("SET F :"):
            if kind != "PRG":
                return ["SET F 06"]
            lines.append(command)
            self.receiving = (kind, axis, lines, command[7:])
            return ["SET F 00"]
        fields = command.split(" ")
        if len(fields) < 3 or fields[1] != axis:
            return ["SET %s 06" % (fields[1] if len(fields) > 1 else "")]
        if kind == "PRG":
            self.received_count += 1
            if self.received_count == self.garble_line:
                command = command[:-1] + chr(ord(command[-1]) ^ 1)
            rows = [l for l in lines if not l.startswith("SET F :")]
            if len(fields) < 6 or fields[5] not in PROGRAM_COMMANDS or fields[4] != "%03d" % len(rows) \
                    or len(rows) >= self.program_lines:
                return ["SET %s 06" % axis]
        else:
            key = fields[2]
            if len(fields) != 4 or not key.startswith(CONFIG_KEYS) or device.controller.number(fields[3]) is None:
                return ["SET %s 06" % axis]
        lines.append(command)
        return ["SET %s 00" % axis]

    def finish_download(self, kind, axis, sum_text):
        head = "%s SET %s COMP" % (kind, axis)
        if self.receiving is None or self.receiving[0] != kind or self.receiving[1] != axis:
            return head + " 03"
        _, _, lines, name = self.receiving
        self.receiving = None
        if kind == "PRG":
            try:
                expected = int(sum_text, 16)
            except ValueError:
                return head + " 06"
            if expected != byte_sum(lines):
                return head + " 01"
            self.programs[axis] = {"name": name, "lines": [l for l in lines if not l.startswith("SET F :")]}
        else:
            self.configs[axis] = lines
        return head + " 00"

    def next_upload_line(self):
        kind, axis, lines = self.sending
        if lines:
            return lines.pop(0)
        self.sending = None
        if kind == "PRG":
            return "PRG GET %s COMP %x" % (axis, byte_sum(self.programs[axis]["lines"]))
        return "PAR GET %s COMP" % axis

    def ack(self, kind, axis):
        if self.sending is None or self.sending[0] != kind or self.sending[1] != axis:
            return "%s ACK %s 0D" % (kind, axis)
        return self.next_upload_line()

    # --- program run ---
    def start(self, words):
        """PRG STA X P01[,Y P02] / PRG STT X P01 (test mode)"""
        replies = []
        for part in " ".join(words[2:]).split(","):
            w = part.split()
            if len(w) < 2 or w[0] not in self.axes:
                replies.append("PRG %s %s 06" % (words[1], w[0] if w else ""))
                continue
            axis = w[0]
            lines = self.programs[axis]["lines"]
            rows = [i for i, l in enumerate(lines) if l.split(" ")[2] == w[1]]
            if axis in self.runners or self.axes[axis].driving:
                replies.append("PRG %s %s 04" % (words[1], axis))
            elif not rows:
                replies.append("PRG %s %s 0C" % (words[1], axis))
            else:
                self.runners[axis] = Runner(lines, rows[0], False)
                replies.append("PRG %s %s 00" % (words[1], axis))
        return replies

    def per_axis(self, device, command):
        head, rest = command[:3], command[3:].strip()
        if head == "TSM":
            self.test_mode = rest == "ON"
            for axis in self.axes.values():
                axis.free = self.test_mode
            return ["TSM 00"]
        replies = []
        for a, value in device.controller.targets(rest):
            runner = self.runners.get(a)
            if a not in self.axes:
                replies.append("%s %s 06" % (head, a))
            elif head == "RPE":
                state = 0 if runner is None else 2 if runner.paused else 1
                line = 0 if runner is None else runner.line if runner.paused else runner.current
                replies.append("RPE %s %d %03d" % (a, state, line))
            elif head == "SST":
                self.runners.pop(a, None)
                replies.extend(device.controller.handle("SST " + a))
            elif head == "PSE":
                line = device.controller.number(value.lstrip("L"))
                lines = self.programs[a]["lines"]
                if line is None or not 0 <= line < len(lines):
                    replies.append("PSE %s 0C" % a)
                elif runner is not None and not runner.paused:
                    replies.append("PSE %s 04" % a)
                else:
                    self.runners[a] = Runner(lines, line, True)
                    replies.append("PSE %s 00" % a)
            elif runner is None:
                replies.append("%s %s 02" % (head, a))
            elif head == "PSP":
                runner.pause_after = True
                replies.append("PSP %s 00" % a)
            elif head == "PRS":
                runner.paused = runner.step = False
                replies.append("PRS %s 00" % a)
            elif head == "EDP":
                del self.runners[a]
                self.axes[a].stop()
                replies.append("EDP %s 00" % a)
        return replies

    def tick(self, now):
        for a, runner in list(self.runners.items()):
            axis = self.axes[a]
            if runner.paused or axis.driving or now < runner.wait_until:
                continue
            if runner.pause_after:
                runner.pause_after = False
                runner.paused = True
                continue
            if runner.line >= len(runner.lines):
                self.end(a, "1F")
                continue
            fields = runner.lines[runner.line].split(" ")
            cmd, data = fields[5], fields[6:]
            runner.current = runner.line
            runner.line += 1
            if cmd in ("ABS", "INC") and data:
                n = self.device.controller.number(data[0])
                if n is not None:
                    axis.start("37" if cmd == "ABS" else "38", str(n), n - axis.logical if cmd == "ABS" else n)
            elif cmd == "HOM":
                axis.start("44", "0", -axis.real)
            elif cmd == "TIM" and data:
                runner.wait_until = now + (self.device.controller.number(data[0]) or 0) / 1000.0
            elif cmd == "JMP" and data:
                rows = [i for i, l in enumerate(runner.lines) if l.split(" ")[2] == data[0] or l.split(" ")[3] == data[0]]
                if rows:
                    runner.line = rows[0]
            elif cmd == "END":
                self.end(a, "1E")
                continue
            if runner.step:
                runner.paused = True

    def end(self, a, code):
        del self.runners[a]
        self.device.send("EEV %s 0%s" % (a, code))


def register(device):
    parser = argparse.ArgumentParser(add_help=False)
    parser.add_argument("--garble-line", type=int, default=0)
    args, _ = parser.parse_known_args()
    transfer = Transfer(device, garble_line=args.garble_line)
    device.add_command("PRG", transfer.prg)
    device.add_command("PAR", transfer.par)
    device.add_command("SET", transfer.set_line)
    for head in ("PSE", "PSP", "PRS", "EDP", "TSM", "RPE", "SST"):
        device.add_command(head, transfer.per_axis)
    tick = device.controller.tick

    def tick_all(now):
        transfer.tick(now)
        return tick(now)
    device.controller.tick = tick_all

    def factory_clear(mode):  # CPG a 0|1|2 (part007.py): 0 both, 1 the program, 2 the configuration
        for a in transfer.axes:
            if mode in (0, 1):
                transfer.programs[a] = {"name": "", "lines": []}
            if mode in (0, 2):
                transfer.configs[a] = factory_configuration(a)
    device.factory_clear = factory_clear
    return transfer
