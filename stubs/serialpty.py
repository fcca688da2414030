"""A pseudo-terminal standing in for a serial port: the program opens the linked name."""
import os
import tty


def open_line(link):
    """Opens a pty, links its device under `link` and returns the controller's descriptor."""
    controller, device = os.openpty()
    tty.setraw(device)
    if os.path.lexists(link):
        os.remove(link)
    os.symlink(os.ttyname(device), link)
    return controller, device
