/* Placeholder for the back office's list box script, which this project does not hold. */
