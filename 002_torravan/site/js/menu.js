/* Placeholder for the menu script the masters include; no page calls into it. */
