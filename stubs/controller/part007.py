"""Stand-in for the motor controller's commands that only part 007 (the operation tool) sends, added
to the simulated controller (controller.py, hook (b)). The commands 007 shares with the sample
parts (RVR RLP RRP RDR RIN ABS INC CNT SST HOM SPD SLP SAP HOF HON RST) stay with the built-in
handler, whose replies 007 reads in the same layouts. The program and configuration transfers
(PRG PAR SET ...) are added by transfer007.py beside this file, when it is there.

Replies, computed from the axis state (one reply per axis named, result in the last two characters
as the built-in commands give it):
  SRP X n[,Y m]      "SRP X 00"  sets the encoder (real) position counter, as RRP reads it back
  SSP X n            "SSP X 00"  split pulse output: pattern 1-4, 0 stops it
  OUT X nn v         "OUT X 00"  sets output nn (01 02 11 12 21 22 23 24 31 32 33) on (1) or off (0);
                                 RIN's second word shows the outputs, bit i for the i-th of
                                 01 02 11 12 21 23 22 24 31 32 33
  CPG X 0|1|2        "CPG X 00"  factory settings: 0 all (unit name, outputs, split pulse, stored
                                 program and configuration), 1 the program, 2 the configuration
  UNA name           "UNA 00"    the unit name RVR reports (letters, digits and spaces)
Refusals: 04 while the axis drives, 06 for a bad value, as the built-in commands.
"""
import os
import re
import sys

HERE = os.path.dirname(os.path.abspath(__file__))

OUTPUTS = ("01", "02", "11", "12", "21", "23", "22", "24", "31", "32", "33")


def register(device):
    ctl = device.controller
    default_name = ctl.unit_name
    for axis in ctl.axes.values():
        axis.split = 0

    def per_axis(head, fn):
        def handle(dev, command):
            replies = []
            for a, value in ctl.targets(command[3:].strip()):
                axis = ctl.axes.get(a)
                replies.append("%s %s %s" % (head, a, "06" if axis is None else fn(axis, value)))
            return replies
        device.add_command(head, handle)

    def srp(axis, value):
        if axis.driving:
            return "04"
        n = ctl.number(value)
        if n is None or abs(n) > ctl.PULSE_MAX:
            return "06"
        axis.real = n
        return "00"

    def ssp(axis, value):
        n = ctl.number(value)
        if n is None or not 0 <= n <= 4:
            return "06"
        axis.split = n
        return "00"

    def out(dev, command):
        words = command.split()
        if len(words) != 4 or words[1] not in ctl.axes or words[2] not in OUTPUTS or words[3] not in ("0", "1"):
            return ["OUT %s 06" % (words[1] if len(words) > 1 else "X")]
        bit = 1 << OUTPUTS.index(words[2])
        ctl.outputs = (ctl.outputs | bit) if words[3] == "1" else (ctl.outputs & ~bit)
        return ["OUT %s 00" % words[1]]

    def cpg(dev, command):
        words = command.split()
        if len(words) != 3 or words[2] not in ("0", "1", "2"):
            return ["CPG %s 06" % (words[1] if len(words) > 1 else "X")]
        if any(axis.driving for axis in ctl.axes.values()):
            return ["CPG %s 04" % words[1]]
        mode = int(words[2])
        if mode == 0:
            ctl.unit_name = default_name
            ctl.outputs = 0
            for axis in ctl.axes.values():
                axis.split = 0
                axis.free = False
        clear = getattr(dev, "factory_clear", None)  # the stored program / configuration (transfer007)
        if clear:
            clear(mode)
        return ["CPG %s 00" % words[1]]

    def una(dev, command):
        name = command[3:].strip()
        if not name or not re.match(r"^[0-9A-Za-z ]+$", name):
            return ["UNA 06"]
        ctl.unit_name = name
        return ["UNA 00"]

    per_axis("SRP", srp)
    per_axis("SSP", ssp)
    device.add_command("OUT", out)
    device.add_command("CPG", cpg)
    device.add_command("UNA", una)

    if os.path.exists(os.path.join(HERE, "transfer007.py")):
        sys.path.insert(0, HERE)
        import transfer007
        transfer007.register(device)
